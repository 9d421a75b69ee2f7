''' <summary>
''' Shown by Global.main while the settings, the Bible and the verse list load.
''' </summary>
Public Class frmSplash
    Inherits System.Windows.Forms.Form
End Class
