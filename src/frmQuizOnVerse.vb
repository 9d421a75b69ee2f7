''' <summary>
''' Asks for a verse from memory. Quiz.QuizVerse shows the result in the same form, in GroupBox1.
''' </summary>
Public Class frmQuizOnVerse
    Inherits System.Windows.Forms.Form
End Class
