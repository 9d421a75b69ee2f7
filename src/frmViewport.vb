''' <summary>
''' The tutor's full-screen window. The renderer sets the shared fields and calls Redraw; any key
''' skips the current verse, and Escape ends the tutor as well.
''' </summary>
Public Class frmViewport
    Inherits System.Windows.Forms.Form

    Public Shared UserWantsToEnd, UserWantsToSkip As Boolean
    Public Shared DrawBackdrop, DrawReference, DrawContext As Boolean
    Public Shared ScriptureRefText, ScriptureContentsText As String
    Public Shared BackBitmap As Bitmap
    Public Shared Shadowbrush, ScripRefbrush, ScripContextbrush As Brush
    Public Shared ScripRefFont, ScripContextFont As Font
    Public Shared ScripRefFormt, ScripContextFormt As StringFormat
    Public Shared ScriptureRefRect, ScriptureContRect As Point

    Public Sub Redraw(ByVal g As Graphics)
        On Error Resume Next
        If DrawBackdrop Then
            If BackBitmap Is Nothing Then
                g.Clear(Color.FromArgb(wthSettings.BackgroundColor))
            Else
                g.DrawImage(BackBitmap, Me.ClientRectangle)
            End If
        End If
        If DrawReference Then DrawShadowedText(g, ScriptureRefText, ScripRefFont, ScripRefbrush, ScripRefFormt, ScriptureRefRect)
        If DrawContext Then DrawShadowedText(g, ScriptureContentsText, ScripContextFont, ScripContextbrush, ScripContextFormt, ScriptureContRect)
    End Sub

    ''' <summary>
    ''' The text runs across the window's width from the given point, over its shadow two pixels
    ''' down and to the right.
    ''' </summary>
    Private Sub DrawShadowedText(ByVal g As Graphics, ByVal sText As String, ByVal fFont As Font, ByVal bBrush As Brush, ByVal fmt As StringFormat, ByVal pt As Point)
        On Error Resume Next
        Dim r As New RectangleF(pt.X, pt.Y, Me.ClientSize.Width - 2 * pt.X, Me.ClientSize.Height - pt.Y)
        g.DrawString(sText, fFont, Shadowbrush, New RectangleF(r.X + 2, r.Y + 2, r.Width, r.Height), fmt)
        g.DrawString(sText, fFont, bBrush, r, fmt)
    End Sub

    Private Sub frmViewport_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Redraw(e.Graphics)
    End Sub

    Private Sub frmViewport_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then UserWantsToEnd = True
        UserWantsToSkip = True
    End Sub
End Class
