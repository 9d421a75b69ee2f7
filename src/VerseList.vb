''' <summary>
''' Keeps a verse list as an array of groups, each an array of verses with book, chapter and verse
''' indices plus text, and saves and loads it as one delimited text file. The constructor creates
''' group 0, the only group that UpdateVerseListView, Save and Load use. VerseGroup adds verses,
''' either looked up through CBible or given by the caller, refuses duplicates, and deletes by
''' compacting its array. Adding a verse clears the shared HasBeenSaved flag, and a successful Save
''' or Load sets it again. Many methods run under On Error Resume Next, so a failing step is skipped
''' and the next one still runs.
''' </summary>
Public Class VerseList

    Public Title As String = "Untitled"
    ''' <summary>
    ''' Replaced only after a Save or Load succeeds.
    ''' </summary>
    Public vlFilename As String = "Untitled.vrs"
    ''' <summary>
    ''' Index of the group made in the constructor; Load resets it to 0.
    ''' </summary>
    Public LastGroup As Integer
    Public vlGroup() As VerseGroup = Nothing

    Public Sub New()
        ' Gives a new list exactly one empty group, so vlGroup(0) exists for the display, Save and
        ' Load.
        LastGroup = AddGroup()
    End Sub

    ''' <summary>
    ''' Because this is a structure, calls made on vlGroup(i) change the array element itself; a
    ''' copy held in a local variable would not change the list.
    ''' </summary>
    Public Structure VerseGroup
        Public objVerse() As Verse
        Public Name As String
        Public LastVerseIndex As Integer

        ''' <summary>
        ''' Grows objVerse by one empty slot and points LastVerseIndex at it; callers fill that slot
        ''' right after.
        ''' </summary>
        Public Sub AddVerse()
            On Error Resume Next
            If objVerse Is Nothing Then
                ReDim objVerse(0)
                LastVerseIndex = 0
                Exit Sub
            Else
                ' ReDim Preserve to the old length adds one element, for example three verses
                ' become four, and LastVerseIndex becomes 3.
                ReDim Preserve objVerse(objVerse.Length)
                LastVerseIndex = objVerse.Length - 1
            End If
        End Sub

        ''' <summary>
        ''' A linear scan that matches on all three indices; the text is not compared.
        ''' </summary>
        Private Function VerseAlreadyExists(ByVal Book As Integer, ByVal Chapter As Integer, ByVal Verse As Integer) As Boolean
            On Error Resume Next
            If objVerse Is Nothing Then
                VerseAlreadyExists = False
                Exit Function
            End If
            If objVerse.Length = 0 Then
                VerseAlreadyExists = False
                Exit Function
            End If
            Dim x As Integer
            For x = 0 To objVerse.Length - 1
                If objVerse(x).BookIndex = Book And objVerse(x).ChapterIndex = Chapter And objVerse(x).VerseIndex = Verse Then
                    VerseAlreadyExists = True
                    Exit Function
                End If
            Next x
            VerseAlreadyExists = False
        End Function

        ''' <summary>
        ''' Adds a verse by reference, reading its text from the Bible, unless the same book,
        ''' chapter and verse is already in the group.
        ''' </summary>
        Public Sub AddVerseByRef(ByVal Book As Integer, ByVal Chapter As Integer, ByVal Verse As Integer)
            On Error Resume Next
            Dim ref As String = CBible.BooksOfBible(Book) & " " & Chapter & ":" & Verse
            If VerseAlreadyExists(Book, Chapter, Verse) = True Then
                MsgBox(ref & " already exists in your verse list.", MsgBoxStyle.Information)
                Exit Sub
            End If
            AddVerse()
            objVerse(LastVerseIndex).BookIndex = Book
            objVerse(LastVerseIndex).ChapterIndex = Chapter
            objVerse(LastVerseIndex).VerseIndex = Verse
            ' StartRead is called for the book before GetVerseX and EndRead after it, bracketing
            ' the lookup.
            CBible.StartRead(Book)
            objVerse(LastVerseIndex).Contents = CBible.GetVerseX(Book, Chapter, Verse)
            CBible.EndRead()
            History.AddVerseHistory(CBible.BooksOfBible(Book) & " " & Chapter & ":" & Verse)
            ' HasBeenSaved is shared, so this marks the whole list as changed.
            HasBeenSaved = False
        End Sub

        ''' <summary>
        ''' Same as AddVerseByRef, but the caller supplies the text and the Bible is used only for
        ''' the reference.
        ''' </summary>
        Public Sub AddVerseCustom(ByVal Book As Integer, ByVal Chapter As Integer, ByVal Verse As Integer, ByVal PassageText As String)
            On Error Resume Next
            If VerseAlreadyExists(Book, Chapter, Verse) = True Then
                MsgBox(CBible.DisplayReference(Book, Chapter, Verse) & " already exists in your verse list.", MsgBoxStyle.Information)
                Exit Sub
            End If
            AddVerse()
            objVerse(LastVerseIndex).BookIndex = Book
            objVerse(LastVerseIndex).ChapterIndex = Chapter
            objVerse(LastVerseIndex).VerseIndex = Verse
            objVerse(LastVerseIndex).Contents = PassageText
            History.AddVerseHistory(CBible.BooksOfBible(Book) & " " & Chapter & ":" & Verse)
            HasBeenSaved = False
        End Sub

        ''' <summary>
        ''' Removes one verse by marking its BookIndex as -1 and then copying every unmarked verse
        ''' into a new array. An index out of range fails quietly and the array is rebuilt
        ''' unchanged. LastVerseIndex is not touched, since AddVerse recomputes it from the length.
        ''' </summary>
        Public Sub DeleteVerseByIndex(ByVal index As Integer)
            On Error Resume Next
            If objVerse Is Nothing Then Exit Sub
            objVerse(index).BookIndex = -1
            objVerse(index).ChapterIndex = -1
            objVerse(index).VerseIndex = -1
            Dim tempVerse() As Verse = Nothing
            Dim x As Integer
            For x = 0 To objVerse.Length - 1
                If objVerse(x).BookIndex = -1 Then GoTo nextx
                If tempVerse Is Nothing Then
                    ReDim tempVerse(0)
                    tempVerse(0) = objVerse(x)
                Else
                    ReDim Preserve tempVerse(tempVerse.Length)
                    tempVerse(tempVerse.Length - 1) = objVerse(x)
                End If
nextx:
            Next x
            ' When the last verse is removed, tempVerse is still Nothing, which returns the group
            ' to the empty state other methods test for.
            objVerse = tempVerse
            tempVerse = Nothing
        End Sub

        ''' <summary>
        ''' Removes every verse whose three indices all match, using the same mark-and-compact steps
        ''' as DeleteVerseByIndex.
        ''' </summary>
        Public Sub DeleteVerseByRef(ByVal Book As Integer, ByVal Chapter As Integer, ByVal Verse As Integer)
            On Error Resume Next
            If objVerse Is Nothing Then Exit Sub
            Dim x As Integer
            For x = 0 To objVerse.Length - 1
                If objVerse(x).BookIndex = Book And objVerse(x).ChapterIndex = Chapter And objVerse(x).VerseIndex = Verse Then
                    objVerse(x).BookIndex = -1
                    objVerse(x).ChapterIndex = -1
                    objVerse(x).VerseIndex = -1
                End If
            Next x
            Dim tempVerse() As Verse = Nothing
            For x = 0 To objVerse.Length - 1
                If objVerse(x).BookIndex = -1 Then GoTo nextx2
                If tempVerse Is Nothing Then
                    ReDim tempVerse(0)
                    tempVerse(0) = objVerse(x)
                Else
                    ReDim Preserve tempVerse(tempVerse.Length)
                    tempVerse(tempVerse.Length - 1) = objVerse(x)
                End If
nextx2:
            Next x
            objVerse = tempVerse
            tempVerse = Nothing
        End Sub

        Public Structure Verse
            Public BookIndex As Integer
            Public ChapterIndex As Integer
            Public VerseIndex As Integer
            Public Contents As String
        End Structure

    End Structure

    ''' <summary>
    ''' Adds an empty group and returns its index: 0 for the first group, otherwise the old count,
    ''' so with two groups it returns 2.
    ''' </summary>
    Public Function AddGroup() As Integer
        'Add a new verse group
        On Error Resume Next
        If vlGroup Is Nothing Then
            ReDim vlGroup(0)
            AddGroup = 0
        Else
            ReDim Preserve vlGroup(vlGroup.Length)
            AddGroup = vlGroup.Length - 1
        End If

    End Function

    ''' <summary>
    ''' Writes group 0 of CVLst into the box in two passes. The first appends each reference and its
    ''' text, and the second colours the references with the marker colour.
    ''' </summary>
    Public Sub UpdateVerseListView(ByVal rtfVLst As RichTextBox)
        'Clear listview and populate with verse list
        On Error Resume Next
        rtfVLst.Clear()
        ' The placeholder stays in dark red when either exit below is taken.
        rtfVLst.Text = "(The verse list is empty.)"
        rtfVLst.SelectAll()
        rtfVLst.SelectionColor = Color.DarkRed
        If CVLst.vlGroup Is Nothing Then Exit Sub
        If CVLst.vlGroup(0).objVerse Is Nothing Then Exit Sub
        rtfVLst.Clear()

        Dim G As Integer = 0
        Dim x As Integer

        For x = 0 To CVLst.vlGroup(G).objVerse.Length - 1
            Dim s As String = "(" + CBible.DisplayReference(CVLst.vlGroup(G).objVerse(x)) + ")"
            ' When a verse follows one from the same book, the book name and all spaces are
            ' removed from its reference, so a reference shown as John 3:16 would appear as
            ' (3:16). A change of book starts a new line.
            If x > 0 Then
                If CVLst.vlGroup(G).objVerse(x).BookIndex = CVLst.vlGroup(G).objVerse(x - 1).BookIndex Then
                    s = s.Replace(CBible.BooksOfBible(CVLst.vlGroup(G).objVerse(x).BookIndex), "")
                    s = s.Replace(" ", "")
                    rtfVLst.AppendText(s + "  " + CVLst.vlGroup(G).objVerse(x).Contents + " ")
                Else
                    rtfVLst.AppendText(ControlChars.NewLine + s + "  " + CVLst.vlGroup(G).objVerse(x).Contents)
                End If
            Else
                rtfVLst.AppendText(s + "  " + CVLst.vlGroup(G).objVerse(x).Contents + " ")
            End If
        Next x

        Dim find As Integer
        Dim len As Integer
        ' The second pass finds each reference from the start of the text, first in full form and,
        ' if that is missing, in the shortened form made by the first pass.
        For x = 0 To CVLst.vlGroup(G).objVerse.Length - 1
            find = rtfVLst.Find(CBible.DisplayReference(CVLst.vlGroup(G).objVerse(x)))
            len = CBible.DisplayReference(CVLst.vlGroup(G).objVerse(x)).Length
            If find < 0 Then
                Dim ref As String = CBible.DisplayReference(CVLst.vlGroup(G).objVerse(x))
                ref = ref.Replace(CBible.BooksOfBible(CVLst.vlGroup(G).objVerse(x).BookIndex), "")
                ref = ref.Replace(" ", "")
                find = rtfVLst.Find(ref)
                len = ref.Length
            End If
            rtfVLst.SelectionStart = find
            rtfVLst.SelectionLength = len
            ' Only the found reference is given the verse list font, in regular style, and the
            ' marker colour; the verse text keeps the box's own formatting.
            rtfVLst.SelectionFont = New Font(wthSettings.VerseListFontName, wthSettings.VerseListFontSize, FontStyle.Regular)
            rtfVLst.SelectionColor = Color.FromArgb(wthSettings.VerseMarkerForeColor)
        Next x
    End Sub

    ''' <summary>
    ''' Shared across all VerseList instances and also set from VerseGroup, so there is one
    ''' saved-state flag for the whole program.
    ''' </summary>
    Public Shared HasBeenSaved As Boolean = False

    ''' <summary>
    ''' Writes group 0 as records of the form |verse:index%book%chapter%verse%text with nothing
    ''' between them. Load splits on | and %, so the text comes back only up to its first % sign.
    ''' </summary>
    Public Sub Save(ByVal filename As String)
        Dim sw As System.IO.StreamWriter
        Try
            sw = New System.IO.StreamWriter(filename)
            Dim s As String
            Dim x As Integer
            For x = 0 To vlGroup(0).objVerse.Length - 1
                ' For example, position 0 at book 42, chapter 3, verse 16 gives |verse:0%42%3%16%
                ' followed by the text.
                s = vlGroup(0).objVerse(x).BookIndex & "%" & vlGroup(0).objVerse(x).ChapterIndex & "%" & vlGroup(0).objVerse(x).VerseIndex
                sw.Write("|verse:" & x & "%" & s & "%" & vlGroup(0).objVerse(x).Contents)
            Next x
        Catch ex As Exception
            ' A failed save keeps the old file name and counts the list as unsaved.
            MsgBox("Could not save verse list.", MsgBoxStyle.Critical)
            HasBeenSaved = False
            Exit Sub
        Finally
            ' Closing in Finally flushes and releases the file on both success and failure.
            If sw IsNot Nothing Then sw.Close()
        End Try
        vlFilename = filename
        HasBeenSaved = True
    End Sub

    ''' <summary>
    ''' Reads the whole file first, then replaces the list with a single group built from its verse
    ''' records.
    ''' </summary>
    Public Sub Load(ByVal filename As String)
        Dim sr As System.IO.StreamReader
        Dim s As String
        Try
            ' An error opening or reading the file is not caught here; it leaves Load after
            ' Finally closes the reader.
            sr = New System.IO.StreamReader(filename)
            s = sr.ReadToEnd
        Finally
            If sr IsNot Nothing Then sr.Close()
            sr = Nothing
        End Try
        Try
            Dim x As Integer
            Dim book, Chapter, Verse As Integer
            Dim c1(), c2() As Char
            Dim records(), fields() As String
            ' An empty file leaves the current list untouched.
            If s.Length <= 0 Then Exit Sub
            ' From here on, the old list is gone, so a parse error part-way leaves only the
            ' records read so far.
            vlGroup = Nothing
            LastGroup = 0
            ReDim vlGroup(LastGroup)

            c1 = New Char() {"|"}
            c2 = New Char() {"%"}
            records = s.Split(c1)
            s = Nothing
            For Each z As String In records
                ' The empty piece before the leading | and any record not starting with verse: are
                ' skipped.
                If z.StartsWith("verse:") Then
                    z = z.Replace("verse:", "")
                    fields = z.Split(c2)
                    x = CInt(fields(0))
                    book = CInt(fields(1))
                    Chapter = CInt(fields(2))
                    Verse = CInt(fields(3))
                    ' The first record always goes to slot 0, whatever index it carries.
                    If vlGroup(LastGroup).objVerse Is Nothing Then
                        ReDim vlGroup(LastGroup).objVerse(0)
                        x = 0
                    End If
                    ' The array grows to fit the stored index, so indices 0, 1 and 2 give lengths
                    ' 1, 2 and 3; a skipped index leaves a default verse in that slot.
                    If vlGroup(LastGroup).objVerse.Length - 1 < x Then ReDim Preserve vlGroup(LastGroup).objVerse(x)
                    vlGroup(LastGroup).objVerse(x).BookIndex = book
                    vlGroup(LastGroup).objVerse(x).ChapterIndex = Chapter
                    vlGroup(LastGroup).objVerse(x).VerseIndex = Verse
                    vlGroup(LastGroup).objVerse(x).Contents = fields(4)
                End If
            Next
            records = Nothing
            fields = Nothing
            c1 = Nothing
            c2 = Nothing
            vlFilename = filename
            HasBeenSaved = True
        Catch ex As Exception
            MsgBox("Unable to load verse list.", MsgBoxStyle.Critical)
        End Try
    End Sub

End Class
