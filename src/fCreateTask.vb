Public Class fCreateTask

    ''' <summary>
    ''' Handles the Click event of the cmdOK control.
    ''' Creates the task with schtasks and closes the dialog when it succeeds
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <seealso cref="System.EventArgs"/> instance containing the event data.</param>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        ' XP/Server 2003 keep every task as a .job file of the Tasks folder; later versions put it
        ' in the folder that the main list shows.
        Dim sTaskName As String = txtName.Text
        If Not g_bWinXPorServer2003 Then
            sTaskName = TASK_FOLDER_NAME & "\" & sTaskName
        End If

        Dim oStartInfo As New ProcessStartInfo("schtasks", _
            String.Format("/create /tn {0} /tr {1} /sc daily /st {2}", _
                          Quote(sTaskName), Quote(txtProgram.Text), dtpStartTime.Value.ToString("HH:mm"))) _
            With {.UseShellExecute = False, .RedirectStandardError = True, .CreateNoWindow = True}

        Try
            Using oProcess As Process = Process.Start(oStartInfo)
                Dim sError As String = oProcess.StandardError.ReadToEnd()
                oProcess.WaitForExit()
                If oProcess.ExitCode = 0 Then
                    Me.DialogResult = DialogResult.OK
                Else
                    ' The dialog stays open with what was typed.
                    ErrorHandler(New InvalidOperationException(sError.Trim()))
                End If
            End Using
        Catch oEx As Exception
            ErrorHandler(oEx)
        End Try

    End Sub

    ''' <summary>
    ''' Quotes one command line argument; backslashes before the closing quote are doubled, so
    ''' they do not escape it.
    ''' </summary>
    Private Function Quote(ByVal sArgument As String) As String
        Return """" & System.Text.RegularExpressions.Regex.Replace(sArgument, "(\\+)$", "$1$1") & """"
    End Function

End Class
