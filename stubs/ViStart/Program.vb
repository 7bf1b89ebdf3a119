' Stand-in for ViStart, the start-menu program that ViStart manager stops and starts again:
' it starts and keeps running until it is stopped; nothing more.
Module Program
    Sub Main()
        System.Threading.Thread.Sleep(System.Threading.Timeout.Infinite)
    End Sub
End Module
