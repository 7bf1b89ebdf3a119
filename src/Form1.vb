''' <summary>
''' Lists skin folders and saved settings files for ViStart, then applies a chosen one by stopping
''' running ViStart processes, copying files over its working files and starting ViStart.exe again.
''' Form1_Load trims the path text from each listed entry, and each button handler rebuilds the full
''' path from the listed name, so the two must agree on that trimming. All paths are relative to the
''' current working directory.
''' </summary>
Public Class Form1

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim paths As String() = IO.Directory.GetDirectories("skins/")
        Dim skin As String, settingsFile As String
        For Each skin In paths
            ' Drops the "skins/" prefix (6 characters), so "skins/Aero" lists as "Aero";
            ' Button1_Click adds it back.
            skin = skin.Remove(0, 6)
            ListBox1.Items.Add(skin)
        Next
        paths = IO.Directory.GetFiles("settings/", "*.xml")
        For Each settingsFile In paths
            ' Strips "settings/" (9 characters) here and the last 4 characters, taken as ".xml",
            ' below: "settings/Dark.xml" lists as "Dark".
            settingsFile = settingsFile.Remove(0, 9)
            settingsFile = settingsFile.Remove(settingsFile.Length() - 4, 4)
            ListBox2.Items.Add(settingsFile)
        Next
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' With nothing selected, no process is stopped and nothing is copied.
        If ListBox1.SelectedItem Is Nothing Then
            Exit Sub
        End If
        Dim vistart As System.Diagnostics.Process() = System.Diagnostics.Process.GetProcessesByName("ViStart")
        Dim skinFolder As String, vistartProcess As System.Diagnostics.Process
        ' Every running ViStart process is stopped, and waited for, before its files are replaced.
        For Each vistartProcess In vistart
            vistartProcess.Kill()
            vistartProcess.WaitForExit()
        Next
        skinFolder = "skins\" + ListBox1.SelectedItem()
        ' Overwrite is True, so same-named files are replaced, while target files absent from the
        ' skin stay in place.
        My.Computer.FileSystem.CopyDirectory(skinFolder + "\resources\", "resources\", True)
        My.Computer.FileSystem.CopyDirectory(skinFolder + "\rollover\", "rollover\", True)
        System.Diagnostics.Process.Start("ViStart.exe")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If ListBox2.SelectedItem Is Nothing Then
            Exit Sub
        End If
        Dim vistart As System.Diagnostics.Process() = System.Diagnostics.Process.GetProcessesByName("ViStart")
        Dim settingsFile As String, vistartProcess As System.Diagnostics.Process
        For Each vistartProcess In vistart
            vistartProcess.Kill()
            vistartProcess.WaitForExit()
        Next

        ' Rebuilds the path from the name trimmed in Form1_Load: "Dark" becomes
        ' "settings\Dark.xml".
        settingsFile = "settings\" + ListBox2.SelectedItem() + ".xml"
        System.IO.File.Copy(settingsFile, "settings.xml", True)
        System.Diagnostics.Process.Start("ViStart.exe")
    End Sub

    Private Sub NotifyIcon1_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Brings this form to the front when the handler runs.
        Me.Activate()
    End Sub
End Class
