' Stand-in for the host program's start of a plug-in, and no more: opens the part file named on
' the command line, creates OpView20.Main, calls Init, the entry named on the command line
' (Run or OPviewGroup), then Close.
Module Start
    <STAThread>
    Sub Main(ByVal args() As String)
        Mastercam.IO.FileManager.Open(args(0))
        Dim plugin As New OpView.OpView20.Main()
        plugin.Init(0)
        CallByName(plugin, args(1), CallType.Method, 0)
        plugin.Close(0)
    End Sub
End Module
