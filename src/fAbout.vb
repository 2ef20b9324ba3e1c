Public Class fAbout

    ''' <summary>
    ''' Handles the Load event of the fAbout control.
    ''' Shows the application title and version
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <seealso cref="System.EventArgs"/> instance containing the event data.</param>
    Private Sub fAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = String.Format("About {0}", My.Application.Info.Title)
        lblTitle.Text = My.Application.Info.Title
        lblVersion.Text = String.Format("Version {0}", My.Application.Info.Version.ToString)

    End Sub

End Class
