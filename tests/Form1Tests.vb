Imports System.Diagnostics
Imports System.IO
Imports System.Linq
Imports System.Windows.Forms
Imports NUnit.Framework

' Drives Form1 as the program does, in a ViStart folder that each test makes with the stand-in's
' ViStart.exe in it and one stand-in running. Run under Xvfb with MONO_IOMAP=all.
Public Class Form1Tests
    Private folder As String
    ''' <summary>
    ''' Ids of ViStart processes that existed before the test, so that the assertions and teardown
    ''' count and stop only the processes this test caused.
    ''' </summary>
    Private others As Integer()
    Private running As Process
    Private form As ViStart_manager.Form1

    <SetUp>
    Public Sub MakeFolder()
        ' A random name gives each test a fresh folder.
        folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        ' Each skin's png files contain the skin's name, so a test can tell which skin's file
        ' ended up in the ViStart folder.
        For Each skin In {"Aero", "Dark"}
            For Each part In {"resources", "rollover"}
                Directory.CreateDirectory(Path.Combine(folder, "skins", skin, part))
                File.WriteAllText(Path.Combine(folder, "skins", skin, part, part & ".png"), skin)
            Next
        Next
        Directory.CreateDirectory(Path.Combine(folder, "settings"))
        For Each name In {"Dark", "Light"}
            ' Each settings file names itself, so the copied settings.xml shows which one was
            ' applied.
            File.WriteAllText(Path.Combine(folder, "settings", name & ".xml"), "<settings name=""" & name & """ />")
        Next
        File.Copy(Path.Combine(TestContext.CurrentContext.TestDirectory, "ViStart.exe"), Path.Combine(folder, "ViStart.exe"))
        ' The relative paths used by Process.Start and by the tests resolve against this folder.
        Environment.CurrentDirectory = folder
        others = StandIns()
        running = Process.Start("ViStart.exe")
        form = New ViStart_manager.Form1()
        form.Show()
    End Sub

    <TearDown>
    Public Sub StopStandIns()
        form.Close()
        ' Stops every ViStart started since the snapshot, including one the form may have
        ' restarted.
        For Each id In StandIns().Except(others)
            Process.GetProcessById(id).Kill()
        Next
        ' Moves out of the folder before deleting it.
        Environment.CurrentDirectory = Path.GetTempPath()
        Directory.Delete(folder, True)
    End Sub

    Private Function StandIns() As Integer()
        Return Process.GetProcessesByName("ViStart").Select(Function(p) p.Id).ToArray()
    End Function

    ''' <summary>
    ''' Looks the control up by its Name among the form's direct children; DirectCast throws if it
    ''' has another type.
    ''' </summary>
    Private Function Control(Of T As Control)(ByVal name As String) As T
        Return DirectCast(form.Controls(name), T)
    End Function

    Private Sub Apply(ByVal list As String, ByVal item As String, ByVal button As String)
        Control(Of ListBox)(list).SelectedItem = item
        Control(Of Button)(button).PerformClick()
    End Sub

    Private Sub AssertRestarted()
        Assert.That(running.WaitForExit(5000), "the running ViStart was not stopped")
        Assert.That(StandIns().Except(others), Has.Exactly(1).Items, "no new ViStart runs")
    End Sub

    <Test>
    Public Sub StartListsSkinFoldersAndSettingsNames()
        Assert.That(Control(Of ListBox)("ListBox1").Items, [Is].EquivalentTo({"Aero", "Dark"}))
        Assert.That(Control(Of ListBox)("ListBox2").Items, [Is].EquivalentTo({"Dark", "Light"}))
    End Sub

    <Test>
    Public Sub ApplySkinMergesItsFilesAndRestartsViStart()
        Directory.CreateDirectory("resources")
        File.WriteAllText("resources/resources.png", "old")
        ' This file belongs to no skin, so it checks that applying a skin merges files rather than
        ' replacing the folder.
        File.WriteAllText("resources/kept.png", "kept")
        Apply("ListBox1", "Dark", "Button1")
        Assert.That(File.ReadAllText("resources/resources.png"), [Is].EqualTo("Dark"))
        Assert.That(File.ReadAllText("rollover/rollover.png"), [Is].EqualTo("Dark"))
        Assert.That(File.ReadAllText("resources/kept.png"), [Is].EqualTo("kept"))
        AssertRestarted()
    End Sub

    <Test>
    Public Sub ApplySettingsCopiesTheFileOverSettingsXmlAndRestartsViStart()
        File.WriteAllText("settings.xml", "<old />")
        Apply("ListBox2", "Light", "Button2")
        Assert.That(File.ReadAllText("settings.xml"), [Is].EqualTo("<settings name=""Light"" />"))
        AssertRestarted()
    End Sub

    <Test>
    Public Sub NothingSelectedCopiesNothingAndLeavesViStartRunning()
        Control(Of Button)("Button1").PerformClick()
        Control(Of Button)("Button2").PerformClick()
        Assert.That(Directory.Exists("resources") OrElse File.Exists("settings.xml"), [Is].False)
        Assert.That(running.WaitForExit(500), [Is].False)
        Assert.That(StandIns().Except(others), Has.Exactly(1).Items)
    End Sub
End Class
