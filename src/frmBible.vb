''' <summary>
''' Shows one Bible chapter at a time in a rich text box, with the chosen verse in bold highlight
''' colors, and lets the user move to another verse by reference text, a book/chapter tree, step
''' buttons, a random pick, clicks on displayed text or a history dialog. Every route ends in
''' DisplayVerse, which compares the request with the position held in SelectedVerse(0) to decide
''' between redrawing the chapter and restyling two verses, and then stores the new position. Text
''' comes from CBible, whose reads are bracketed by StartRead and EndRead. The verse list in CVLst
''' is edited and shown in a second box, and VoiceSpeak/VoiceSpeakNULL start and stop reading text
''' aloud.
''' </summary>
Public Class frmBible
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Public; inside this form it is only ever written, set to an empty string just before the
    ''' form closes with an OK result.
    ''' </summary>
    Public strTranslation As String
    ''' <summary>
    ''' Element 0 holds the position last displayed; DisplayVerse reads it to pick redraw or
    ''' restyle, and every navigation handler computes its target from it.
    ''' </summary>
    Public SelectedVerse(0) As VerseList.VerseGroup.Verse
    ''' <summary>
    ''' Read only in Load: while True the form opens at book 1, chapter 1, verse 1; set it False
    ''' beforehand to reopen at the position already in SelectedVerse(0).
    ''' </summary>
    Public PreLoad As Boolean = True

    ''' <summary>
    ''' Both text boxes get the same font and colors from wthSettings, whose colors are stored as
    ''' ARGB integers. Setting Font on a whole box replaces its character formatting, so an earlier
    ''' verse highlight is lost. With Resume Next, a failing line is skipped and the remaining
    ''' settings are still applied.
    ''' </summary>
    Public Sub ApplyFont()
        On Error Resume Next
        Me.rtfBible.Font = New Font(wthSettings.VerseListFontName, wthSettings.VerseListFontSize, FontStyle.Regular)
        Me.rtfBible.ForeColor = Color.FromArgb(wthSettings.VerseListForeColor)
        Me.rtfBible.BackColor = Color.FromArgb(wthSettings.VerseListBackColor)
        Me.rtfVLst.Font = New Font(wthSettings.VerseListFontName, wthSettings.VerseListFontSize, FontStyle.Regular)
        Me.rtfVLst.ForeColor = Color.FromArgb(wthSettings.VerseListForeColor)
        Me.rtfVLst.BackColor = Color.FromArgb(wthSettings.VerseListBackColor)
    End Sub
    ''' <summary>
    ''' Builds a two-level tree with one node per book, titled with the book name, and child nodes
    ''' numbered 1 to that book's chapter count; a book with 3 chapters gets children "1", "2", "3".
    ''' treeBible_AfterSelect relies on this book\chapter path shape. Nodes are appended, so calling
    ''' this twice lists every book twice.
    ''' </summary>
    Public Sub setupTree()
        On Error Resume Next
        Dim bookNode As TreeNode
        Dim chapterNode As TreeNode
        Dim L As Integer
        Dim H As Integer
        ' Book names start at index 1 of BooksOfBible; index 0 is not turned into a node.
        For H = 1 To UBound(CBible.BooksOfBible)
            ' Each book's chapter count is read between its own StartRead and the EndRead at the
            ' end of the loop body.
            CBible.StartRead(H)
            bookNode = New TreeNode(CBible.BooksOfBible(H))
            For L = 1 To CBible.GetChapterBounds(H)
                chapterNode = New TreeNode(CStr(L))
                bookNode.Nodes.Add(chapterNode)
            Next
            treeBible.Nodes.Add(bookNode)
            bookNode = Nothing
            CBible.EndRead()
        Next

    End Sub
    ''' <summary>
    ''' Fonts are applied before anything is displayed, so the highlight drawn at the end survives;
    ''' after that the reference list, the tree and the verse list are filled.
    ''' </summary>
    Private Sub frmBible_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next

        ApplyFont()
        CBible.FillList(Me.cboReference)

        setupTree()
        ' Draws the current verse list from CVLst into the lower box.
        CVLst.UpdateVerseListView(rtfVLst)

        ' Clearing the stored position before the first display keeps it from matching chapter 1
        ' of book 1, so the whole chapter is drawn instead of only a highlight. A verse displayed
        ' before Load lost its highlight to ApplyFont, so it is displayed again.
        If PreLoad Then
            SelectedVerse(0) = Nothing
            DisplayVerse(1, 1, 1)
        Else
            ' Shows again the position stored before the form loaded.
            DisplayVerse(SelectedVerse(0).BookIndex, SelectedVerse(0).ChapterIndex, SelectedVerse(0).VerseIndex)
        End If
    End Sub

    Private Sub frmBible_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        On Error Resume Next

        ' The same call the Stop state of the Listen button uses to end speech; Closing makes it
        ' as well.
        VoiceSpeakNULL()
    End Sub
    ''' <summary>
    ''' Works in two modes. When book or chapter differ from SelectedVerse(0), the box is cleared
    ''' and the whole chapter is rebuilt before the target verse is highlighted. Otherwise the old
    ''' verse is restyled to normal and only the new one is highlighted. Then the caret is moved to
    ''' the verse start and scrolled into view, the position is stored and the reference is written
    ''' to the combo box. Verses are found with Find, which returns the first match in the box, so a
    ''' verse whose text also occurs earlier in the chapter is styled at that earlier place.
    ''' </summary>
    Public Sub DisplayVerse(ByVal book As Integer, ByVal chapter As Integer, ByVal verse As Integer)
        Dim Verse1 As String
        Dim Verse2 As String
        Dim Verse3 As String
        Dim chapCount As Integer
        Dim vStart As Integer
        Dim H As Integer
        Dim DisplayChapter As Boolean
        Try
            CBible.StartRead(book)
            ' Only the lower bound is clamped here; a verse of 0 becomes 1.
            If book < 1 Then book = 1
            If chapter < 1 Then chapter = 1
            If verse < 1 Then verse = 1

            DisplayChapter = True
            ' Example: moving from 3:16 to 3:17 of the same book only restyles, while moving to
            ' 4:1 clears and rebuilds the box.
            If SelectedVerse(0).BookIndex <> book Or SelectedVerse(0).ChapterIndex <> chapter Then
                Me.rtfBible.Clear()
            Else
                DisplayChapter = False
                ' Find returns -1 when the text is absent, so the start is clamped to 0, the start
                ' of the box.
                vStart = rtfBible.Find(CBible.GetVerseX(SelectedVerse(0).BookIndex, SelectedVerse(0).ChapterIndex, SelectedVerse(0).VerseIndex))
                If vStart < 0 Then vStart = 0
                rtfBible.SelectionStart = vStart
                ' The whole verse text, up to its last character, is put back to the normal style.
                chapCount = CBible.GetVerseX(SelectedVerse(0).BookIndex, SelectedVerse(0).ChapterIndex, SelectedVerse(0).VerseIndex).Length
                If chapCount < 0 Then chapCount = 0
                rtfBible.SelectionLength = chapCount
                rtfBible.SelectionFont = New Font(wthSettings.VerseListFontName, wthSettings.VerseListFontSize, FontStyle.Regular)
                rtfBible.SelectionColor = Color.FromArgb(wthSettings.VerseListForeColor)
            End If
            ' Collects the whole chapter text before it is assigned to the box in one step.
            Verse2 = ""
            If DisplayChapter Then
                chapCount = CBible.GetVerseBounds(book, chapter)
                For H = 1 To chapCount
                    ' Verse1 keeps the full reference for parsing, while Verse3 has every
                    ' occurrence of the book name removed, so each verse shows only the rest of
                    ' its reference.
                    Verse3 = CBible.DisplayReference(book, chapter, H)
                    Verse1 = Verse3
                    Verse3 = Verse3.Replace(CBible.BooksOfBible(book), "")
                    Verse2 &= Verse3
                    ' Each verse adds its shortened reference, two spaces, its text and one space.
                    ' Book and chapter are parsed back from the full reference, and the verse
                    ' index is H itself.
                    Verse2 &= "  " & CBible.GetVerseX(CBible.GetBookFromRef(Verse1, 0), CBible.GetChapterFromRef(Verse1), H) & " "
                Next

                ' Assigning Text replaces the whole content in the box font set by ApplyFont, so
                ' no old highlight remains.
                Me.rtfBible.Text = Verse2
                ' Verse1 now holds the target verse text and is reused by the scrolling step
                ' below.
                Verse1 = CBible.GetVerseX(book, chapter, verse)
                vStart = Me.rtfBible.Find(Verse1)
                If vStart < 0 Then vStart = 0
                rtfBible.SelectionStart = vStart
                chapCount = Verse1.Length
                If chapCount < 0 Then chapCount = 0
                rtfBible.SelectionLength = chapCount
                rtfBible.SelectionFont = New Font(wthSettings.HighlightedVerseFontName, wthSettings.HighlightedVerseFontSize, FontStyle.Bold)
                rtfBible.SelectionColor = Color.FromArgb(wthSettings.HighlightedVerseForeColor)
            End If

            ' Restyle mode highlights the new verse only when its text exists.
            If DisplayChapter = False Then
                Verse1 = CBible.GetVerseX(book, chapter, verse)
                If Not Verse1 Is Nothing Then
                    vStart = Me.rtfBible.Find(Verse1)
                    If vStart < 0 Then vStart = 0
                    rtfBible.SelectionStart = vStart
                    chapCount = Verse1.Length
                    If chapCount < 0 Then chapCount = 0
                    rtfBible.SelectionLength = chapCount
                    rtfBible.SelectionFont = New Font(wthSettings.HighlightedVerseFontName, wthSettings.HighlightedVerseFontSize, FontStyle.Bold)
                    rtfBible.SelectionColor = Color.FromArgb(wthSettings.HighlightedVerseForeColor)
                End If
            End If
            CBible.EndRead()
            ' The selection is shrunk to zero length at the verse start so the caret can scroll
            ' there; the bold formatting stays because it belongs to the characters, not to the
            ' selection.
            Me.rtfBible.Select()
            If Not Verse1 Is Nothing Then
                vStart = Me.rtfBible.Find(Verse1)
                If vStart < 0 Then vStart = 0
                rtfBible.SelectionStart = vStart
                rtfBible.SelectionLength = 0
                rtfBible.ScrollToCaret()
            End If

            If SelectedVerse Is Nothing Then
                SelectedVerse(0) = Nothing
            End If
            ' The position is stored only after drawing, because the comparison at the top must
            ' see the previous one.
            SelectedVerse(0).BookIndex = book
            SelectedVerse(0).ChapterIndex = chapter
            SelectedVerse(0).VerseIndex = verse
            ' Written as "book name chapter:verse", the form every reference parser in this form
            ' reads.
            Me.cboReference.Text = CBible.BooksOfBible(book) & " " & chapter & ":" & verse
            CBible.EndRead()
        Catch ex As Exception
            ' Any failure is shown with its stack trace, and EndRead is called so the read is
            ' closed.
            MsgBox(ex.Message & vbCrLf & ex.StackTrace)
            CBible.EndRead()
        End Try
    End Sub
    ''' <summary>
    ''' Parses the reference text of the combo box; the current book index is passed as the second
    ''' argument of GetBookFromRef, where the history and speech code pass 0.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboReference.SelectedIndexChanged
        On Error Resume Next
        Dim sRef As String
        'now get passage reference
        sRef = cboReference.Text
        'display the verse
        DisplayVerse(CBible.GetBookFromRef(sRef, SelectedVerse(0).BookIndex), CBible.GetChapterFromRef(sRef), CBible.GetVerseFromRef(sRef))
    End Sub

    ''' <summary>
    ''' Speaks "reference verse text" for the selected list item; colons become spaces, so "3:16" is
    ''' spoken as "3 16".
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        Dim pass As String
        Dim sRef As String
        Dim SList As String
        sRef = cboReference.GetItemText(cboReference.SelectedItem)
        CBible.StartRead(CBible.GetBookFromRef(sRef, 0))
        SList = cboReference.Text & " " & _
                CBible.GetVerseX(CBible.GetBookFromRef(sRef, 0), _
                CBible.GetChapterFromRef(sRef), _
                CBible.GetVerseFromRef(sRef))

        CBible.EndRead()
        SList = SList.Replace(":", " ")
        Call VoiceSpeak(SList)
    End Sub

    ''' <summary>
    ''' Enter runs the same parse-and-display as a list selection; any error is discarded without a
    ''' message.
    ''' </summary>
    Private Sub ListBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboReference.KeyDown
        If e.KeyCode = Keys.Enter Then
            Try
                Dim sRef As String
                'now get passage reference
                sRef = cboReference.Text
                'display the verse
                DisplayVerse(CBible.GetBookFromRef(sRef, SelectedVerse(0).BookIndex), CBible.GetChapterFromRef(sRef), CBible.GetVerseFromRef(sRef))
            Catch ex As Exception

            End Try
        End If
    End Sub
    Private Sub frmBible_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        On Error Resume Next
        VoiceSpeakNULL()
    End Sub
    ''' <summary>
    ''' Stops speech, then opens the history dialog; on OK it clears strTranslation and closes this
    ''' form with OK as its result.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        VoiceSpeakNULL()
        Dim vWin As New frmVerseHistory
        If vWin.ShowDialog = DialogResult.OK Then
            strTranslation = ""
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
        vWin = Nothing
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error Resume Next
        ' Adds the displayed verse to the group at index LastGroup, then redraws the list box.
        CVLst.vlGroup(CVLst.LastGroup).AddVerseByRef(SelectedVerse(0).BookIndex, SelectedVerse(0).ChapterIndex, SelectedVerse(0).VerseIndex)
        CVLst.UpdateVerseListView(rtfVLst)
    End Sub

    ''' <summary>
    ''' This steps back one whole chapter, keeping the verse number, or going to the last verse when
    ''' the chapter reached has fewer. Before chapter 1 the book index drops by one, never below 1.
    ''' </summary>
    Private Sub btnFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFirst.Click
        On Error Resume Next
        ' This local shadows the field of the same name; Me.SelectedVerse reaches the stored
        ' position.
        Dim SelectedVerse As VerseList.VerseGroup.Verse
        SelectedVerse = New VerseList.VerseGroup.Verse
        SelectedVerse.BookIndex = Me.SelectedVerse(0).BookIndex
        SelectedVerse.ChapterIndex = Me.SelectedVerse(0).ChapterIndex - 1
        SelectedVerse.VerseIndex = Me.SelectedVerse(0).VerseIndex

        If SelectedVerse.ChapterIndex < 1 Then
            SelectedVerse.BookIndex -= 1
            If SelectedVerse.BookIndex < 1 Then SelectedVerse.BookIndex = 1
            ' Stepping before chapter 1 lands on the last chapter of the previous book. At book 1,
            ' chapter 1, the book stays 1, so this wraps to the last chapter of book 1.
            SelectedVerse.ChapterIndex = CBible.GetChapterBounds(SelectedVerse.BookIndex)
        End If
        ' Caps the verse at the chapter's verse count; verse 30 in a 20-verse chapter becomes 20.
        If SelectedVerse.VerseIndex > CBible.GetVerseBounds(SelectedVerse.BookIndex, SelectedVerse.ChapterIndex) Then SelectedVerse.VerseIndex = CBible.GetVerseBounds(SelectedVerse.BookIndex, SelectedVerse.ChapterIndex)
        DisplayVerse(SelectedVerse.BookIndex, SelectedVerse.ChapterIndex, SelectedVerse.VerseIndex)
    End Sub

    Private Sub btnPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevious.Click
        On Error Resume Next
        ' Local that shadows the field; Me.SelectedVerse is the stored position.
        Dim SelectedVerse As VerseList.VerseGroup.Verse
        SelectedVerse = New VerseList.VerseGroup.Verse
        SelectedVerse.BookIndex = Me.SelectedVerse(0).BookIndex
        SelectedVerse.ChapterIndex = Me.SelectedVerse(0).ChapterIndex
        SelectedVerse.VerseIndex = Me.SelectedVerse(0).VerseIndex - 1

        If SelectedVerse.VerseIndex < 1 Then
            ' Before verse 1 it moves to the last verse of the previous chapter, so 4:1 becomes 3
            ' at its last verse. From book 1, 1:1 it goes to the last verse of the last chapter of
            ' book 1.
            SelectedVerse.ChapterIndex -= 1
            If SelectedVerse.ChapterIndex < 1 Then
                SelectedVerse.BookIndex -= 1
                If SelectedVerse.BookIndex < 1 Then SelectedVerse.BookIndex = 1
                SelectedVerse.ChapterIndex = CBible.GetChapterBounds(SelectedVerse.BookIndex)
            End If
            SelectedVerse.VerseIndex = CBible.GetVerseBounds(SelectedVerse.BookIndex, SelectedVerse.ChapterIndex)
        End If
        DisplayVerse(SelectedVerse.BookIndex, SelectedVerse.ChapterIndex, SelectedVerse.VerseIndex)
    End Sub

    ''' <summary>
    ''' This steps forward one whole chapter, keeping the verse number, or going to the last verse
    ''' when the chapter reached has fewer. Past the last chapter it goes to chapter 1 of the next
    ''' book and stops at the last book.
    ''' </summary>
    Private Sub btnLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLast.Click
        On Error Resume Next
        ' Local that shadows the field; Me.SelectedVerse is the stored position.
        Dim SelectedVerse As VerseList.VerseGroup.Verse
        SelectedVerse = New VerseList.VerseGroup.Verse
        SelectedVerse.BookIndex = Me.SelectedVerse(0).BookIndex
        SelectedVerse.ChapterIndex = Me.SelectedVerse(0).ChapterIndex + 1
        SelectedVerse.VerseIndex = Me.SelectedVerse(0).VerseIndex

        ' Chapter is set to 1 before the book advances; at the last book the index is clamped, so
        ' this lands on chapter 1 of the last book.
        If SelectedVerse.ChapterIndex > CBible.GetChapterBounds(SelectedVerse.BookIndex) Then
            SelectedVerse.ChapterIndex = 1
            SelectedVerse.BookIndex += 1
            If SelectedVerse.BookIndex > UBound(CBible.BooksOfBible) Then SelectedVerse.BookIndex = UBound(CBible.BooksOfBible)
        End If
        If SelectedVerse.VerseIndex > CBible.GetVerseBounds(SelectedVerse.BookIndex, SelectedVerse.ChapterIndex) Then SelectedVerse.VerseIndex = CBible.GetVerseBounds(SelectedVerse.BookIndex, SelectedVerse.ChapterIndex)
        DisplayVerse(SelectedVerse.BookIndex, SelectedVerse.ChapterIndex, SelectedVerse.VerseIndex)
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        On Error Resume Next
        ' Local that shadows the field; Me.SelectedVerse is the stored position.
        Dim SelectedVerse As VerseList.VerseGroup.Verse
        SelectedVerse = New VerseList.VerseGroup.Verse
        SelectedVerse.BookIndex = Me.SelectedVerse(0).BookIndex
        SelectedVerse.ChapterIndex = Me.SelectedVerse(0).ChapterIndex
        SelectedVerse.VerseIndex = Me.SelectedVerse(0).VerseIndex + 1

        ' Past a chapter's last verse it goes to verse 1 of the next chapter, then of the next
        ' book. Unlike btnLast, passing the last book wraps to book 1.
        If SelectedVerse.VerseIndex > CBible.GetVerseBounds(SelectedVerse.BookIndex, SelectedVerse.ChapterIndex) Then
            SelectedVerse.VerseIndex = 1
            SelectedVerse.ChapterIndex += 1
            If SelectedVerse.ChapterIndex > CBible.GetChapterBounds(SelectedVerse.BookIndex) Then
                SelectedVerse.ChapterIndex = 1
                SelectedVerse.BookIndex = SelectedVerse.BookIndex + 1
                If SelectedVerse.BookIndex > UBound(CBible.BooksOfBible) Then SelectedVerse.BookIndex = 1
            End If
        End If
        DisplayVerse(SelectedVerse.BookIndex, SelectedVerse.ChapterIndex, SelectedVerse.VerseIndex)
    End Sub

    Private Sub cmdGoVerse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGoVerse.Click
        On Error Resume Next
        ' Same parse-and-display as the Enter key on the reference box.
        DisplayVerse(CBible.GetBookFromRef(Me.cboReference.Text, SelectedVerse(0).BookIndex), CBible.GetChapterFromRef(Me.cboReference.Text), CBible.GetVerseFromRef(Me.cboReference.Text))
    End Sub

    Private Sub treeBible_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treeBible.AfterSelect
        On Error Resume Next
        Dim tb() As String
        Dim sRef As String
        ' FullPath joins node texts with the tree's path separator, a backslash by default, so a
        ' chapter node gives "book\chapter".
        sRef = e.Node.FullPath
        tb = sRef.Split("\"c)
        ' A book node becomes "book 1:1", a chapter node "book chapter:1" and a third level "book
        ' chapter:verse". Selecting chapter node "5" under a book gives "book 5:1".
        If tb.Length = 1 Then
            sRef = tb(0) & " 1:1"
        ElseIf tb.Length = 2 Then
            sRef = tb(0) & " " & tb(1) & ":1"
        ElseIf tb.Length = 3 Then
            sRef = tb(0) & " " & tb(1) & ":" & tb(2)
        End If
        ' Only when the path has more than three levels does sRef still hold the raw path, whose
        ' separators become spaces here.
        sRef = sRef.Replace("\", " ")

        'display the verse
        DisplayVerse(CBible.GetBookFromRef(sRef, SelectedVerse(0).BookIndex), CBible.GetChapterFromRef(sRef), CBible.GetVerseFromRef(sRef))
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error Resume Next
        CVLst.vlGroup(CVLst.LastGroup).DeleteVerseByRef(SelectedVerse(0).BookIndex, SelectedVerse(0).ChapterIndex, SelectedVerse(0).VerseIndex)
        CVLst.UpdateVerseListView(rtfVLst)
    End Sub

    Private Sub rtfBible_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtfBible.Click
        On Error Resume Next
        Dim vPst As Integer
        Dim tLoc As Integer

        Dim vStart As Integer
        Dim vEnd As Integer
        Dim strVerse As String
        Dim I As Integer
        Dim J As Integer
        ' Takes up to 10 characters on each side of the caret, clamped to the text bounds, as the
        ' text to parse.
        vPst = Me.rtfBible.SelectionStart
        vStart = vPst - 10
        If vStart < 0 Then vStart = 0
        vEnd = vPst + 10
        If vEnd > Me.rtfBible.TextLength Then vEnd = Me.rtfBible.TextLength
        strVerse = Me.rtfBible.Text.Substring(vStart, vEnd - vStart)
        MsgBox(strVerse)
        tLoc = 0

        ' Book names are tried in array order from index 1, and the first one found in the window
        ' wins.
        For I = 1 To UBound(CBible.BooksOfBible)
            ' InStr is 1-based and returns 0 when the name is absent; hence the tLoc - 1 below.
            tLoc = InStr(strVerse, CBible.BooksOfBible(I))
            If Not tLoc = 0 Then
                Exit For
            End If
        Next
        If tLoc > 0 Then
            ' Example: a name found at tLoc 4 keeps the window from index 3 to its end, so parsing
            ' starts at the book name.
            strVerse = strVerse.Substring(tLoc - 1, strVerse.Length - (tLoc - 1))
            DisplayVerse(CBible.GetBookFromRef(strVerse, SelectedVerse(0).BookIndex), CBible.GetChapterFromRef(strVerse), CBible.GetVerseFromRef(strVerse))
        Else
            ' Without a book name, the first digit followed within three characters by a colon
            ' starts a chapter:verse pair. Up to 7 characters from there are put after the current
            ' book's name; "12:4  I" parses as chapter 12, verse 4 of the current book.
            For J = 0 To strVerse.Length - 1
                If Char.IsNumber(strVerse.Chars(J)) Then
                    If strVerse.Chars(J + 1) = ":" Or strVerse.Chars(J + 2) = ":" Or strVerse.Chars(J + 3) = ":" Then
                        strVerse = CBible.BooksOfBible(SelectedVerse(0).BookIndex) & " " & strVerse.Substring(J, Math.Min(7, strVerse.Length - J))
                        DisplayVerse(SelectedVerse(0).BookIndex, CBible.GetChapterFromRef(strVerse), CBible.GetVerseFromRef(strVerse))
                        Exit For
                    End If
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' The same parsing as rtfBible_Click, applied to the verse list text, without showing the
    ''' window text first; a book name is read from its first letter.
    ''' </summary>
    Private Sub rtfVLst_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtfVLst.Click
        On Error Resume Next
        Dim tLoc As Integer

        Dim vPst As Integer
        Dim vStart As Integer
        Dim vEnd As Integer
        Dim strVerse As String
        Dim I As Integer
        Dim J As Integer
        ' The same window of 10 characters on each side of the caret is taken from the verse list.
        vPst = Me.rtfVLst.SelectionStart
        vStart = vPst - 10
        If vStart < 0 Then vStart = 0
        vEnd = vPst + 10
        If vEnd > Me.rtfVLst.TextLength Then vEnd = Me.rtfVLst.TextLength
        ' The list's references stand in brackets; the closing one is read as a space.
        strVerse = Me.rtfVLst.Text.Substring(vStart, vEnd - vStart).Replace(")", " ")
        tLoc = 0

        For I = 1 To UBound(CBible.BooksOfBible)
            tLoc = InStr(strVerse, CBible.BooksOfBible(I))
            If Not tLoc = 0 Then
                Exit For
            End If
        Next
        If tLoc > 0 Then
            strVerse = strVerse.Substring(tLoc - 1, strVerse.Length - (tLoc - 1))
            ' A book name found in the window is parsed from that name onward, as in
            ' rtfBible_Click.
            DisplayVerse(CBible.GetBookFromRef(strVerse, SelectedVerse(0).BookIndex), CBible.GetChapterFromRef(strVerse), CBible.GetVerseFromRef(strVerse))
        Else
            For J = 0 To strVerse.Length - 1
                If Char.IsNumber(strVerse.Chars(J)) Then
                    If strVerse.Chars(J + 1) = ":" Or strVerse.Chars(J + 2) = ":" Or strVerse.Chars(J + 3) = ":" Then
                        ' Without a name, the chapter:verse pair is read within the current book.
                        strVerse = CBible.BooksOfBible(SelectedVerse(0).BookIndex) & " " & strVerse.Substring(J, Math.Min(7, strVerse.Length - J))
                        DisplayVerse(SelectedVerse(0).BookIndex, CBible.GetChapterFromRef(strVerse), CBible.GetVerseFromRef(strVerse))
                        Exit For
                    End If
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' The button caption is the state: "Listen" starts speech and switches to "Stop", and "Stop"
    ''' ends speech and switches back. The checked radio button chooses the last verse list group,
    ''' the current verse or the current chapter; with none checked, an empty string is spoken.
    ''' </summary>
    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error Resume Next
        Dim speech As String
        Dim i As Integer
        Dim ref As String
        Dim L As Integer

        speech = ""
        If Button2.Text = "Listen" Then
            Button2.Text = "Stop"
        Else
            Button2.Text = "Listen"
            VoiceSpeakNULL()
            Exit Sub
        End If
        If RadioButton3.Checked Then

            ' Each of the three checks shows the same message, resets the caption and ends without
            ' speaking.
            If CVLst Is Nothing Then
                MsgBox("Your verse list is empty." & vbCrLf & "Please add a Bible verse before starting the tutor.", MsgBoxStyle.Exclamation)
                Button2.Text = "Listen"
                Exit Sub
            End If
            If CVLst.vlGroup Is Nothing Then
                MsgBox("Your verse list is empty." & vbCrLf & "Please add a Bible verse before starting the tutor.", MsgBoxStyle.Exclamation)
                Button2.Text = "Listen"
                Exit Sub
            End If
            If CVLst.vlGroup(0).objVerse Is Nothing Then
                MsgBox("Your verse list is empty." & vbCrLf & "Please add a Bible verse before starting the tutor.", MsgBoxStyle.Exclamation)
                Button2.Text = "Listen"
                Exit Sub
            End If
            For i = 0 To UBound(CVLst.vlGroup(CVLst.LastGroup).objVerse)
                CBible.StartRead(CVLst.vlGroup(CVLst.LastGroup).objVerse(i).BookIndex)
                ' The chapter and verse are joined with ", ", so a reference is spoken as "book 3,
                ' 16".
                ref = CBible.BooksOfBible(CVLst.vlGroup(CVLst.LastGroup).objVerse(i).BookIndex) & " " & _
                    CVLst.vlGroup(CVLst.LastGroup).objVerse(i).ChapterIndex & _
                    ", " & CVLst.vlGroup(CVLst.LastGroup).objVerse(i).VerseIndex
                speech &= ref & "    "
                speech &= CBible.GetVerseX(CVLst.vlGroup(CVLst.LastGroup).objVerse(i).BookIndex, _
                        CVLst.vlGroup(CVLst.LastGroup).objVerse(i).ChapterIndex, _
                        CVLst.vlGroup(CVLst.LastGroup).objVerse(i).VerseIndex) & _
                        " "
                CBible.EndRead()
            Next
        ElseIf RadioButton2.Checked Then
            'one verse only
            CBible.StartRead(SelectedVerse(0).BookIndex)
            ' Built from the stored position, for example "book 3:16".
            ref = CBible.BooksOfBible(SelectedVerse(0).BookIndex) & " " & _
            SelectedVerse(0).ChapterIndex & ":" & _
            SelectedVerse(0).VerseIndex
            ' ref is parsed back into indices here, so it must keep the "book chapter:verse" form.
            speech &= ref & " " & CBible.GetVerseX(CBible.GetBookFromRef(ref, 0), CBible.GetChapterFromRef(ref), CBible.GetVerseFromRef(ref))
            CBible.EndRead()
        ElseIf RadioButton1.Checked Then
            'one entire chapter only
            CBible.StartRead(SelectedVerse(0).BookIndex)
            ' Spoken as "book chapter N", followed by the verse texts one after another with no
            ' separator added.
            speech &= CBible.BooksOfBible(SelectedVerse(0).BookIndex) & " chapter " & SelectedVerse(0).ChapterIndex
            For L = 1 To CBible.GetVerseBounds(SelectedVerse(0).BookIndex, SelectedVerse(0).ChapterIndex)
                speech &= CBible.GetVerseX(SelectedVerse(0).BookIndex, SelectedVerse(0).ChapterIndex, L)
            Next
            CBible.EndRead()
        End If
        ' Speaks whatever the chosen mode collected; an empty string when no mode matched.
        Call VoiceSpeak(speech)
    End Sub

    Private Sub Button5_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        On Error Resume Next
        Dim vWin As New frmVerseHistory
        Dim sRef As String
        If vWin.ShowDialog = DialogResult.OK Then
            ' Reads the text of the item selected in the dialog's list and parses it as a
            ' reference, passing 0 as the fallback book.
            sRef = vWin.ListBox1.GetItemText(vWin.ListBox1.SelectedItem)
            DisplayVerse(CBible.GetBookFromRef(sRef, 0), CBible.GetChapterFromRef(sRef), CBible.GetVerseFromRef(sRef))
        End If
        vWin = Nothing
    End Sub

    Private Sub Button6_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        DoRandomVerse()
    End Sub
    ''' <summary>
    ''' Picks a random position and displays it; book, chapter and verse are drawn in that order
    ''' because each range depends on the one before.
    ''' </summary>
    Public Sub DoRandomVerse()
        On Error Resume Next
        ' Seeds the generator from the system timer on every call.
        Randomize()
        Dim book As Integer
        Dim chapter As Integer
        Dim verse As Integer
        ' Rnd returns 0 up to but not including 1, so book falls in 1 to 66 after rounding, with 1
        ' and 66 picked about half as often as the others.
        book = CInt(1 + 65 * Rnd())
        ' Example: a book with 10 chapters and Rnd 0.5 gives 5.5, which CInt rounds to the even 6.
        chapter = CInt(1 + (CBible.GetChapterBounds(book) - 1) * Rnd())
        ' Same scaling, giving verse 1 up to the chapter's verse count.
        verse = CInt(1 + (CBible.GetVerseBounds(book, chapter) - 1) * Rnd())
        DisplayVerse(book, chapter, verse)
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Closing raises Closing, which stops any speech.
        Me.Close()
    End Sub
End Class
