''' <summary>
''' Lists the verses met so far; OK hands the selected one back to the caller.
''' </summary>
Public Class frmVerseHistory
    Inherits System.Windows.Forms.Form

    Private Sub frmVerseHistory_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        History.InitializeHistory()
        History.LoadVerseHistory(ListBox1)
    End Sub
End Class
