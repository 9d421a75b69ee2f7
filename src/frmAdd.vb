''' <summary>
''' Takes a reference such as "John 3:16" and the verse's own text.
''' </summary>
Public Class frmAdd
    Inherits System.Windows.Forms.Form
End Class
