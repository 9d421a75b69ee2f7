''' <summary>
''' Credits window; on load Label2 shows "Version " and the application's version number.
''' </summary>
Public Class frmCredits
    Inherits System.Windows.Forms.Form

    Private Sub frmCredits_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label2.Text = "Version " & My.Application.Info.Version.ToString()
    End Sub
End Class
