Imports Microsoft.VisualBasic.ApplicationServices

Namespace My
    Partial Friend Class MyApplication

        ''' <summary>
        ''' Writes a framed header of application title and version to the debug log, then sets two
        ''' values declared outside this class: the Windows Tasks folder and the XP/Server 2003
        ''' flag.
        ''' </summary>
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            ' A 75-asterisk line frames each run's header in the debug log.
            WriteDebugInfo("".PadRight(75, "*"c))
            WriteDebugInfo(String.Format("{0} - v{1}", My.Application.Info.Title, My.Application.Info.Version.ToString))
            WriteDebugInfo("".PadRight(75, "*"c))
            WriteDebugInfo("Starting")
            ' The path is the WinDir environment variable, as formatted by MakeFolderFormat, with
            ' Tasks appended; creating a DirectoryInfo does not require the folder to exist.
            g_oTasksDirectory = New System.IO.DirectoryInfo(MakeFolderFormat(Environ("WinDir")) & "Tasks")
            ' Windows XP and Server 2003 report major version 5.
            g_bWinXPorServer2003 = My.Computer.Info.OSVersion.StartsWith("5")
        End Sub

        ''' <summary>
        ''' Ends the run's log with one asterisk rule, closing the block that startup opened.
        ''' </summary>
        Private Sub MyApplication_Shutdown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shutdown
            WriteDebugInfo("Closing")
            WriteDebugInfo("".PadRight(75, "*"c))
        End Sub

    End Class

End Namespace
