''' <summary>
''' A small window that shows one line of progress text in Label1.
''' </summary>
Public Class frmMsg
    Inherits System.Windows.Forms.Form
End Class
