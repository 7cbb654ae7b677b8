''' <summary>
''' The host's part: starts the Word stand-in, loads the add-in into it as Word does, and unloads
''' the add-in when the window closes.
''' </summary>
Module WordHost
    <STAThread()> _
    Sub Main()
        Dim word As New Microsoft.Office.Interop.Word.Application
        Dim addIn As New Microsoft.Office.Core.COMAddIn
        Dim connect As New QuranInMsWordVer2.Connect
        Dim custom As Array = New Object() {}
        connect.OnConnection(word, ext_ConnectMode.ext_cm_Startup, addIn, custom)
        connect.OnStartupComplete(custom)
        System.Windows.Forms.Application.Run(word)
        connect.OnBeginShutdown(custom)
        connect.OnDisconnection(ext_DisconnectMode.ext_dm_HostShutdown, custom)
    End Sub
End Module
