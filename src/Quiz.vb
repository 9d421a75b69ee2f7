Imports System
Imports System.Windows.Forms

Module Quiz
    ''' <summary>
    ''' Punctuation is stripped and both texts lower-cased so only words count; UserText and
    ''' VerseText keep the originals for display.
    ''' </summary>
    Public Sub QuizVerse(ByVal UserVerse As String, ByVal verse As String, ByVal dlg As frmQuizOnVerse)
        On Error Resume Next
        Dim UserText As String, VerseText As String
        UserText = UserVerse
        VerseText = verse
        UserVerse = UserVerse.Replace(":", "")
        UserVerse = UserVerse.Replace(".", "")
        UserVerse = UserVerse.Replace(";", "")
        UserVerse = UserVerse.Replace("!", "")
        UserVerse = UserVerse.Replace(",", "")
        UserVerse = UserVerse.Replace("-", "")
        verse = verse.Replace(":", "")
        verse = verse.Replace(".", "")
        verse = verse.Replace(";", "")
        verse = verse.Replace("!", "")
        verse = verse.Replace(",", "")
        verse = verse.Replace("-", "")
        UserVerse = UserVerse.ToLower
        verse = verse.ToLower
        'figure out how many words the verse is and how many the user is.
        Dim UserWords() As String, VerseWords() As String
        Dim Separator() As Char, Correct As Integer, score As Double, perfect As Integer
        Dim i As Integer, i2 As Integer
        Separator = (" ")
        UserWords = UserVerse.Split(Separator, StringSplitOptions.RemoveEmptyEntries)
        VerseWords = verse.Split(Separator, StringSplitOptions.RemoveEmptyEntries)
        Correct = 0
        ' Each word split from UserVerse scores once if it matches any word of verse; order is
        ' ignored and a repeated word scores again.
        For i = 0 To UserWords.Length - 1
            For i2 = 0 To VerseWords.Length - 1
                ' Skill 3 needs an exact word; otherwise a user word found inside a verse word
                ' counts, e.g. "lo" in "love".
                If wthSettings.QuizSkill = 3 Then
                    'exact
                    If VerseWords(i2) = UserWords(i) Then
                        Correct += 1
                        Exit For
                    End If
                Else
                    If InStr(VerseWords(i2), UserWords(i), CompareMethod.Text) Then
                        Correct += 1
                        Exit For
                    End If
                End If
            Next
        Next

        perfect = VerseWords.Length
        'check for problems before I give an invalid score.
        If Correct > perfect Then Correct = perfect
        ' Dividing by the verse's word count: an 8-word verse with 6 correct scores 75%; the clamp
        ' above caps it at 100.
        score = CInt(Correct / perfect * 100)
        If score < 0 Then score = 0
        If score > 100 Then score = 100
        If score < 60 Then
            MsgBox("You failed!" & vbCrLf & "Your score was " & score & "%", MsgBoxStyle.Critical)
        Else
            MsgBox("Congratulations, you passed!" & vbCrLf & "Your score was " & score & "%", MsgBoxStyle.Information)
        End If
        If score < 100 Then
            'display the failed info
            dlg.Label1.Visible = False
            dlg.GroupBox1.Visible = True
            dlg.RichTextBox1.Clear()
            dlg.RichTextBox1.AppendText("You wrote: " & vbCrLf & "" & UserText & vbCrLf & vbCrLf)
            dlg.RichTextBox1.AppendText("Complete verse: " & vbCrLf & "" & VerseText & vbCrLf)
            dlg.RichTextBox1.AppendText(vbCrLf & "Your score: " & vbCrLf & "" & score)
            dlg.Button1.Visible = False
            dlg.Button4.Text = "Accept"
            dlg.ShowDialog()
        End If
    End Sub
End Module
