' Main menu form that works on the shared verse list CVLst: adding, deleting, creating, saving and
' loading verses, and starting the tutor, the quiz, the Bible viewer and speech. Each verse is
' turned into a reference string made of the book name from CBible.BooksOfBible, a space, the
' chapter, a colon and the verse, for example "<book> 3:16". That string is shown in lstVerses and
' passed to the quiz and the Bible form. Every change to the list ends with
' CVLst.UpdateVerseListView(rtfVLst), and lstVerses is rebuilt whenever rtfVLst's text changes.
' Most handlers use On Error Resume Next, so a failing step is skipped and the next one still
' runs.
Option Explicit On 
Imports VB = Microsoft.VisualBasic
Public Class frmMainMenu
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' InitializeComponent must run before any handler touches rtfVLst, lstVerses or the buttons,
    ''' because those controls are created there.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

#Region " Some methods for the main menu "
    ''' <summary>
    ''' Builds a FormattedVerseList from the last group of CVLst, with one entry per verse, and
    ''' hands it to a Runner. When the run ends, the user is asked whether to repeat, and Yes jumps
    ''' back to redo.
    ''' </summary>
    Public Sub StartTutor(ByVal vlst As VerseList)
        On Error Resume Next
        ' These three checks stop here when there is no list, no group array, or group 0 has no
        ' verses.
        If VB.IsNothing(CVLst) = True Then MsgBox("Your verse list is empty." & vbCrLf & "Please add a Bible verse before starting the tutor.", MsgBoxStyle.Exclamation) : Exit Sub
        If VB.IsNothing(CVLst.vlGroup) Then MsgBox("Your verse list is empty." & vbCrLf & "Please add a Bible verse before starting the tutor.", MsgBoxStyle.Exclamation) : Exit Sub
        If VB.IsNothing(CVLst.vlGroup(0).objVerse) Then MsgBox("Your verse list is empty." & vbCrLf & "Please add a Bible verse before starting the tutor.", MsgBoxStyle.Exclamation) : Exit Sub
        ' HasBeenSaved is read through the class name, so it is shared state and not a property of
        ' CVLst.
        If VerseList.HasBeenSaved = False Then
            ' Any answer but Yes goes on without saving.
            If MsgBox("Would you like to save your verse lists before starting the tutor?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then SaveVerseList()
        End If
        ' This call sits above the redo label, so it runs once per call to StartTutor and not
        ' again on each repeat.
        MidiPlayer.LoadMidiList()
redo:
        ' Each pass through redo starts from a new FormattedVerseList, so a repeat never reuses
        ' the previous run's list.
        Dim tutorList As New FormattedVerseList
        For i = 0 To CVLst.vlGroup(CVLst.LastGroup).objVerse.Length - 1
            ' The same VerseIndex is passed as both start and end, so each entry holds exactly one
            ' verse. i keeps its position in CVLst.
            tutorList.vlGroups(tutorList.LastGroup).AddVerseByRef(CVLst.vlGroup(CVLst.LastGroup).objVerse(i).BookIndex, CVLst.vlGroup(CVLst.LastGroup).objVerse(i).ChapterIndex, CVLst.vlGroup(CVLst.LastGroup).objVerse(i).VerseIndex, CVLst.vlGroup(CVLst.LastGroup).objVerse(i).VerseIndex, CVLst, i)
        Next
        ' A new Runner is made for each pass and released straight after Run returns.
        Dim tutor As New Runner
        tutor.Run(Me.MdiParent, tutorList)
        tutor = Nothing
        ' Yes loops back to build and run a fresh list, and No ends the sub.
        Dim result As MsgBoxResult = MsgBox("The tutor is finished." & vbCrLf & "Would you like to run the tutor again?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
        If result = MsgBoxResult.Yes Then GoTo redo
    End Sub

    ''' <summary>
    ''' ShowDialog blocks until the Bible form closes, so the refresh below sees any change made to
    ''' CVLst while that form was open.
    ''' </summary>
    Public Sub OpenBible()
        On Error Resume Next
        Dim t As New frmBible
        t.ShowDialog()
        Me.Show()
        CVLst.UpdateVerseListView(rtfVLst) 'do not just open bible, update verse list
    End Sub

    ''' <summary>
    ''' Opens the Bible form at a given reference in the same "&lt;book&gt; chapter:verse" form that
    ''' this form builds. PreLoad is set to False before DisplayVerse, so the chosen verse is
    ''' positioned before the dialog is shown.
    ''' </summary>
    Public Sub OpenBible(ByVal ref As String)
        On Error Resume Next
        Dim t As New frmBible
        t.PreLoad = False
        t.DisplayVerse(CBible.GetBookFromRef(ref, 0), CBible.GetChapterFromRef(ref), CBible.GetVerseFromRef(ref))
        t.ShowDialog()
        Me.Show()
        CVLst.UpdateVerseListView(rtfVLst) 'do not just open bible, update verse list
    End Sub

#End Region
#Region " Events "
#Region " Old Buttons "
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        Me.Dispose()
        End
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
    End Sub

    ''' <summary>
    ''' Opens the Bible form with no starting reference.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error Resume Next
        OpenBible()
    End Sub

    ''' <summary>
    ''' Starts the tutor on the shared list.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error Resume Next
        StartTutor(CVLst)
    End Sub
#End Region

#Region " Menu Items "

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        StartTutor(CVLst)
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        OpenBible()
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        Dim tmp As New frmCredits
        tmp.ShowDialog()
        tmp = Nothing
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        Dim tmp As New SetupTutor
        tmp.ShowDialog()
        tmp = Nothing
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        Process.Start(Application.StartupPath & "\Readme.html")
    End Sub
#End Region

#Region " Verse Quizzing "
    ''' <summary>
    ''' Shows one quiz prompt for a reference and checks the typed answer against the stored verse
    ''' text at cvlstindex. The stored text comes from vlGroup(0), while the callers loop over
    ''' LastGroup.
    ''' </summary>
    Sub DoVerseQuiz(ByVal ref As String, ByVal cvlstindex As Integer)
        On Error Resume Next
        ' The menu stays disabled while the quiz dialog is up. Under On Error Resume Next the
        ' re-enable at the end still runs when a step in between fails.
        Me.Enabled = False
        Dim realverse As String = CVLst.vlGroup(0).objVerse(cvlstindex).Contents
        Dim frmQ As New frmQuizOnVerse
        frmQ.Label1.Text = "What does " & ref & " say?"
        ' Clears the text box so each quiz starts with an empty answer.
        frmQ.TextBox1.Text = ""
        ' Only an OK close is graded. Cancel or closing the dialog skips Quiz.QuizVerse.
        If frmQ.ShowDialog() = DialogResult.OK Then
            Quiz.QuizVerse(frmQ.TextBox1.Text, realverse, frmQ)
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        frmQ.Dispose()
        frmQ = Nothing
        Me.Enabled = True
    End Sub
    ''' <summary>
    ''' Quizzes every verse of the last group in turn, each in a blocking dialog. With verses at
    ''' index 0 and 1, DoVerseQuiz runs twice, once with "&lt;book&gt; c:v" and i = 0, then with i =
    ''' 1.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error Resume Next
        If VB.IsNothing(CVLst) = True Then MsgBox("Your verse list is empty." & vbCrLf & "Please add a Bible verse before starting the tutor.", MsgBoxStyle.Exclamation) : Exit Sub
        If VB.IsNothing(CVLst.vlGroup) Then MsgBox("Your verse list is empty." & vbCrLf & "Please add a Bible verse before starting the tutor.", MsgBoxStyle.Exclamation) : Exit Sub
        If VB.IsNothing(CVLst.vlGroup(0).objVerse) Then MsgBox("Your verse list is empty." & vbCrLf & "Please add a Bible verse before starting the tutor.", MsgBoxStyle.Exclamation) : Exit Sub
        For i = 0 To CVLst.vlGroup(CVLst.LastGroup).objVerse.Length - 1
            DoVerseQuiz(CBible.BooksOfBible(CVLst.vlGroup(CVLst.LastGroup).objVerse(i).BookIndex) & " " & CVLst.vlGroup(CVLst.LastGroup).objVerse(i).ChapterIndex & ":" & CVLst.vlGroup(CVLst.LastGroup).objVerse(i).VerseIndex, i)
        Next
    End Sub

#End Region

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        DoVerseHistory()
    End Sub
    ''' <summary>
    ''' Shows the verse history. On OK, the selected item's display text is used as a reference and
    ''' opened in the Bible form.
    ''' </summary>
    Sub DoVerseHistory()
        On Error Resume Next
        Dim t As New frmVerseHistory
        If t.ShowDialog() = DialogResult.OK Then
            OpenBible(t.ListBox1.GetItemText(t.ListBox1.SelectedItem))
        End If
        t = Nothing
    End Sub
#End Region

    ''' <summary>
    ''' Opens the readme next to the executable through OpenWithDesktop.
    ''' </summary>
    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        On Error Resume Next
        OpenWithDesktop(Application.StartupPath & "\Readme.htm")
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        On Error Resume Next
        Dim tmp As New frmCredits
        tmp.ShowDialog()
        tmp = Nothing
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        On Error Resume Next
        Dim tmp As New SetupTutor
        tmp.ShowDialog()
        tmp = Nothing
    End Sub

    ''' <summary>
    ''' Same quiz loop as Button1_Click, reached from the menu.
    ''' </summary>
    Private Sub MenuItem5_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        On Error Resume Next
        If VB.IsNothing(CVLst) = True Then MsgBox("Your verse list is empty." & vbCrLf & "Please add a Bible verse before starting the tutor.", MsgBoxStyle.Exclamation) : Exit Sub
        If VB.IsNothing(CVLst.vlGroup) Then MsgBox("Your verse list is empty." & vbCrLf & "Please add a Bible verse before starting the tutor.", MsgBoxStyle.Exclamation) : Exit Sub
        If VB.IsNothing(CVLst.vlGroup(0).objVerse) Then MsgBox("Your verse list is empty." & vbCrLf & "Please add a Bible verse before starting the tutor.", MsgBoxStyle.Exclamation) : Exit Sub
        For i = 0 To CVLst.vlGroup(CVLst.LastGroup).objVerse.Length - 1
            DoVerseQuiz(CBible.BooksOfBible(CVLst.vlGroup(CVLst.LastGroup).objVerse(i).BookIndex) & " " & CVLst.vlGroup(CVLst.LastGroup).objVerse(i).ChapterIndex & ":" & CVLst.vlGroup(CVLst.LastGroup).objVerse(i).VerseIndex, i)
        Next
    End Sub

    Private Sub MenuItem3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        On Error Resume Next
        OpenBible()
    End Sub

    Private Sub MenuItem2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        On Error Resume Next
        StartTutor(CVLst)
    End Sub

    ''' <summary>
    ''' Disposing the form closes it.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error Resume Next
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Toggles speech using the button caption as its only state. "Listen" reads all verses, and
    ''' any other caption stops speech and restores "Listen".
    ''' </summary>
    Private Sub SpeakButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeakButton.Click
        If VB.IsNothing(CVLst) = True Then MsgBox("Your verse list is empty." & vbCrLf & "Please add a Bible verse before starting the tutor.", MsgBoxStyle.Exclamation) : Exit Sub
        If VB.IsNothing(CVLst.vlGroup) Then MsgBox("Your verse list is empty." & vbCrLf & "Please add a Bible verse before starting the tutor.", MsgBoxStyle.Exclamation) : Exit Sub
        If VB.IsNothing(CVLst.vlGroup(0).objVerse) Then MsgBox("Your verse list is empty." & vbCrLf & "Please add a Bible verse before starting the tutor.", MsgBoxStyle.Exclamation) : Exit Sub
        Dim ref As String
        Dim speech As String = ""
        Select Case SpeakButton.Text
            Case "Listen"
                ' The caption changes before the loop, so the next click takes the stop branch.
                SpeakButton.Text = "Stop"
                For i = 0 To CVLst.vlGroup(CVLst.LastGroup).objVerse.Length - 1
                    ' Each verse adds its reference plus four spaces and then its text. Two verses
                    ' give "<ref1>    <text1><ref2>    <text2>", with no gap after a verse's text.
                    ref = CBible.BooksOfBible(CVLst.vlGroup(CVLst.LastGroup).objVerse(i).BookIndex) & " " & CVLst.vlGroup(CVLst.LastGroup).objVerse(i).ChapterIndex & ":" & CVLst.vlGroup(CVLst.LastGroup).objVerse(i).VerseIndex
                    speech &= ref & "    "
                    ' StartRead and EndRead bracket each GetVerseX lookup for the book taken from
                    ' the reference.
                    CBible.StartRead(CBible.GetBookFromRef(ref, 0))
                    speech &= CBible.GetVerseX(CBible.GetBookFromRef(ref, 0), CBible.GetChapterFromRef(ref), CBible.GetVerseFromRef(ref))
                    CBible.EndRead()
                Next
                SpeakLib.VoiceSpeak(speech)
            Case Else
                SpeakButton.Text = "Listen"
                SpeakLib.VoiceSpeakNULL()
        End Select

    End Sub

    ''' <summary>
    ''' Applies the saved font and colours to the verse list view. Each colour is stored as one
    ''' integer and decoded with Color.FromArgb.
    ''' </summary>
    Private Sub frmMainMenu_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        rtfVLst.Font = New Font(wthSettings.VerseListFontName, wthSettings.VerseListFontSize, FontStyle.Regular)
        rtfVLst.ForeColor = Color.FromArgb(wthSettings.VerseListForeColor)
        rtfVLst.BackColor = Color.FromArgb(wthSettings.VerseListBackColor)
    End Sub

    ''' <summary>
    ''' Closes this form from the menu.
    ''' </summary>
    Private Sub MenuItem9_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        On Error Resume Next
        Me.Dispose()
    End Sub

#Region " Verse List Handling "
    ''' <summary>
    ''' Replaces the shared list with a new empty VerseList and refreshes the view so lstVerses
    ''' empties too.
    ''' </summary>
    Sub NewVerseList()
        On Error Resume Next
        CVLst = Nothing
        CVLst = New VerseList
        CVLst.UpdateVerseListView(rtfVLst)
    End Sub
    ''' <summary>
    ''' Saves CVLst to a .vrs file chosen by the user. The confirmation appears only when
    ''' HasBeenSaved is True after Save returns.
    ''' </summary>
    Sub SaveVerseList()
        On Error Resume Next
        Dim fd As New SaveFileDialog
        With fd
            .Filter = "Verse Lists *.vrs|*.vrs"
            .AddExtension = True
            If .ShowDialog() = DialogResult.OK Then
                CVLst.Save(.FileName)
                If VerseList.HasBeenSaved Then MsgBox("Verse list saved as:" & vbCrLf & .FileName, MsgBoxStyle.Information)
            End If
        End With
    End Sub
    ''' <summary>
    ''' The refresh at the end runs even when the dialog is cancelled, and then simply redraws the
    ''' current list.
    ''' </summary>
    Sub LoadVerseList()
        On Error Resume Next
        Dim fd As New OpenFileDialog
        With fd
            .Filter = "Verse Lists *.vrs|*.vrs"
            .AddExtension = True
            If .ShowDialog() = DialogResult.OK Then
                CVLst.Load(.FileName)
            End If
        End With
        CVLst.UpdateVerseListView(rtfVLst)
    End Sub
    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        NewVerseList()
    End Sub
    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        SaveVerseList()
    End Sub
    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        LoadVerseList()
    End Sub

    ''' <summary>
    ''' Toolbar buttons are told apart by their ToolTipText, so renaming a tooltip silently
    ''' disconnects its action.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        On Error Resume Next
        Select Case e.Button.ToolTipText
            Case "New"
                NewVerseList()
            Case "Open"
                LoadVerseList()
            Case "Save"
                SaveVerseList()
            Case "Settings"
                On Error Resume Next
                Dim tmp As New SetupTutor
                tmp.ShowDialog()
                tmp = Nothing
            Case "Help"
                On Error Resume Next
                OpenWithDesktop(Application.StartupPath & "\Readme.htm")
        End Select
    End Sub


#End Region

    ''' <summary>
    ''' Rebuilds lstVerses from the last group in the same order, so a row's index equals the
    ''' verse's index in that group. Button5_Click relies on this.
    ''' </summary>
    Private Sub rtfVLst_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtfVLst.TextChanged

        Dim x As Integer
        Try
            lstVerses.Items.Clear()
            ' Any failure, such as no list or no verses, is caught and leaves lstVerses empty.
            For x = 0 To CVLst.vlGroup(CVLst.LastGroup).objVerse.Length - 1
                lstVerses.Items.Add(CBible.BooksOfBible(CVLst.vlGroup(CVLst.LastGroup).objVerse(x).BookIndex) & " " & CVLst.vlGroup(CVLst.LastGroup).objVerse(x).ChapterIndex & ":" & CVLst.vlGroup(CVLst.LastGroup).objVerse(x).VerseIndex)
            Next
        Catch ex As Exception
            lstVerses.Items.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the verse whose index matches the selected row. With no selection, SelectedIndex is
    ''' -1 and is passed on unchanged. Any exception is swallowed, which also skips the refresh.
    ''' </summary>
    Private Sub Button5_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Try
            CVLst.vlGroup(CVLst.LastGroup).DeleteVerseByIndex(lstVerses.SelectedIndex)
            CVLst.UpdateVerseListView(rtfVLst)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds a verse with custom text.
    ''' </summary>
    Private Sub Button6_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        AddCustomVerse()
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        DoVerseHistory()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        On Error Resume Next
        OpenWithDesktop(Application.StartupPath & "\Readme.htm")
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        On Error Resume Next
        Dim t As New SetupTutor
        t.ShowDialog()
        t = Nothing
    End Sub

    Private Sub MenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem23.Click
        AddCustomVerse()
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        AddCustomVerse()
    End Sub

    Private Sub MenuItem22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem22.Click
        AddCustomVerse()
    End Sub

    ''' <summary>
    ''' Asks for a reference and verse text, and adds the verse to the last group only on OK with a
    ''' reference of at least 3 characters.
    ''' </summary>
    Sub AddCustomVerse()
        Dim addForm As New frmAdd
        If addForm.ShowDialog() = DialogResult.OK Then
            Dim strpassage As String = addForm.txtPassage.Text
            If strpassage Is Nothing Then Exit Sub
            If strpassage.Length < 3 Then Exit Sub
            ' A reference that fails to parse or add is dropped without a message, and the refresh
            ' below still runs.
            Try
                Dim Book As Integer = CBible.GetBookFromRef(strpassage, 0)
                Dim Chap As Integer = CBible.GetChapterFromRef(strpassage)
                Dim Vers As Integer = CBible.GetVerseFromRef(strpassage)
                CVLst.vlGroup(CVLst.LastGroup).AddVerseCustom(Book, Chap, Vers, addForm.rtfPassageText.Text)
            Catch ex As Exception
            End Try
            CVLst.UpdateVerseListView(rtfVLst)
        End If
    End Sub

    ''' <summary>
    ''' Redraws the verse list view from CVLst.
    ''' </summary>
    Private Sub MenuItem25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        CVLst.UpdateVerseListView(rtfVLst)
    End Sub

End Class
