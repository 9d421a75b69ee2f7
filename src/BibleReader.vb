' Reads a Bible that is stored as one file per book, and turns between book numbers and book
' names. The constructor builds the per-book files from the whole Bible if they are missing.
' StartRead loads one book into the parallel VerseKeys and VerseTexts arrays. ReferenceExistsX,
' GetVerseX and the bounds functions then search only that loaded book, and EndRead clears it. The
' remaining methods parse or format references such as "1 John 3:16" against BooksOfBible.
Option Strict Off
Option Explicit On 
Imports VB = Microsoft.VisualBasic
Public Class BibleReader
    ''' <summary>
    ''' Index 0 is empty so that indices 1 to 66 match the book numbers used in keys, and
    ''' BooksOfBible.Length - 1 is 66.
    ''' </summary>
    Public BooksOfBible() As String = {"", "Genesis", "Exodus", "Leviticus", "Numbers", "Deuteronomy", "Joshua", "Judges", "Ruth", "1 Samuel", "2 Samuel", "1 Kings", "2 Kings", "1 Chronicles", "2 Chronicles", "Ezra", "Nehemiah", "Esther", "Job", "Psalms", "Proverbs", "Ecclesiastes", "Songs", "Isaiah", "Jeremiah", "Lamentations", "Ezekiel", "Daniel", "Hosea", "Joel", "Amos", "Obadiah", "Jonah", "Micah", "Nahum", "Habakkuk", "Zephaniah", "Haggai", "Zechariah", "Malachi", "Matthew", "Mark", "Luke", "John", "Acts", "Romans", "1 Corinthians", "2 Corinthians", "Galatians", "Ephesians", "Philippians", "Colossians", "1 Thessalonians", "2 Thessalonians", "1 Timothy", "2 Timothy", "Titus", "Philemon", "Hebrews", "James", "1 Peter", "2 Peter", "1 John", "2 John", "3 John", "Jude", "Revelation"}
    Dim Numbers() As Integer = {0, 1, 2, 3, 4, 5, 6, 7, 8, 9}
    Dim BibleFilename As String
    Dim VerseKeys() As String
    Dim VerseTexts() As String
    ''' <summary>
    ''' StartRead must have loaded the book first, because only VerseKeys is searched.
    ''' </summary>
    Public Function ReferenceExistsX(ByVal bix As Integer, ByVal cix As Integer, ByVal vix As Integer) As Boolean
        On Error Resume Next

        Dim book As String = ""
        ' The book number is padded to two digits, so bix 3 with cix 2 and vix 5 gives the key
        ' "03|2|5|". A lookup only matches if the source file wrote book numbers that way and
        ' chapter and verse numbers without leading zeros.
        If CStr(bix).Length = 1 Then
            book = "0" & bix
        Else
            book = CStr(bix)
        End If

        Dim r As String = book & "|" & cix & "|" & vix & "|"

        ' If no book is loaded, IndexOf raises an error, and On Error Resume Next carries on to
        ' Return False.
        If Array.IndexOf(VerseKeys, r) >= 0 Then Return True
        Return False
    End Function
    Public Function GetVerseBounds(ByVal booki As Integer, ByVal chapteri As Integer) As Integer
        On Error Resume Next
        ' The book is reloaded on every call. The loop then counts down from 177 and returns the
        ' first verse number found, which is the chapter's last verse at or below 177. For a
        ' 31-verse chapter, 177 to 32 miss and 31 is returned. If nothing is found, the function
        ' returns 0.
        StartRead(booki)

        For i As Integer = 177 To 1 Step -1
            If ReferenceExistsX(booki, chapteri, i) Then
                Return i
            End If
        Next
    End Function
    Public Sub FillList(ByVal lst As System.Windows.Forms.ComboBox)
        On Error Resume Next

        lst.Items.Clear()
        For i As Integer = 1 To BooksOfBible.Length - 1
            lst.Items.Add(BooksOfBible(i))
        Next
    End Sub
    Public Function GetChapterBounds(ByVal book As Integer) As Integer
        On Error Resume Next
        StartRead(book)

        ' Works like GetVerseBounds, but counts down from 150 and tests verse 1 of each chapter,
        ' so it returns the highest chapter that has a first verse.
        For i As Integer = 150 To 1 Step -1
            If ReferenceExistsX(book, i, 1) Then
                Return i
            End If
        Next
    End Function

    Public Function DisplayReference(ByVal v As VerseList.VerseGroup.Verse) As String
        On Error Resume Next

        ' Book numbers above 66 are clamped to Revelation, and negative numbers give Nothing. A
        ' Verse with BookIndex 3, ChapterIndex 2 and VerseIndex 5 gives "Leviticus 2:5".
        If v.BookIndex > BooksOfBible.Length - 1 Then v.BookIndex = BooksOfBible.Length - 1
        If v.BookIndex < 0 Then Return Nothing
        Return BooksOfBible(v.BookIndex) & " " & v.ChapterIndex & ":" & v.VerseIndex
    End Function
    Public Function DisplayReference(ByVal book As Integer, ByVal chapter As Integer, ByVal verse As Integer) As String
        On Error Resume Next

        ' Same clamping as the Verse overload, so DisplayReference(70, 1, 1) gives "Revelation
        ' 1:1".
        If book > BooksOfBible.Length - 1 Then book = BooksOfBible.Length - 1
        If book < 0 Then Return Nothing
        Return BooksOfBible(book) & " " & chapter & ":" & verse
    End Function

    Public Sub StartRead(ByVal bi As Integer)
        On Error Resume Next
        Dim verses As String
        Dim b As Char() = New Char(0) {"@"}


        Dim IndexFilename As String = BibleFilename
        ' CreateIndex numbers the files from 0, so book bi is read from file bi - 1. With
        ' BibleFilename "kjv.bible" and bi 1, this opens "kjv0.index" and "kjv0.bible".
        IndexFilename = IndexFilename.Replace(".bible", CStr(bi - 1) & ".index")

        Dim sr As New System.IO.StreamReader(IndexFilename)
        verses = sr.ReadToEnd
        sr.Close()
        ' Both files are split on "@". The same position in VerseKeys and VerseTexts holds the key
        ' and the text of one verse, and GetVerseX depends on that pairing.
        VerseKeys = verses.Split(b)

        Dim TextFilename As String = BibleFilename
        TextFilename = TextFilename.Replace(".bible", CStr(bi - 1) & ".bible")
        Dim sr2 As New System.IO.StreamReader(TextFilename)
        verses = sr2.ReadToEnd
        sr2.Close()
        VerseTexts = verses.Split(b)
        sr = Nothing

    End Sub

    ''' <summary>
    ''' After this call, ReferenceExistsX returns False until StartRead runs again.
    ''' </summary>
    Public Sub EndRead()
        On Error Resume Next

        VerseKeys = Nothing
        VerseTexts = Nothing
    End Sub


    Public Function GetVerseX(ByVal bi As Integer, ByVal ci As Integer, ByVal vi As Integer) As String

        Dim v As String

        Try
            Dim book As String = ""
            If CStr(bi).Length = 1 Then
                book = "0" & bi
            Else
                book = CStr(bi)
            End If

            Dim r As String = book & "|" & ci & "|" & vi & "|"

            ' The matching text sits at the same position in VerseTexts.
            Dim f As Integer = Array.IndexOf(VerseKeys, r)
            ' When the key is not found, v is never assigned and Nothing is returned. When an
            ' exception is caught, for example because no book is loaded, the result is " "
            ' instead.
            If f < 0 Then GoTo LeaveQuickly
            v = VerseTexts(f)
        Catch ex As Exception
            v = " "
        End Try
LeaveQuickly:
        Return v
    End Function
    ''' <summary>
    ''' Tabs are turned into "|" and the fourth field is returned, so "01\t1\t1\tIn the beginning"
    ''' gives "In the beginning". With fewer than four fields, d(3) fails, and the tab-replaced
    ''' string is returned unchanged.
    ''' </summary>
    Public Function FormatIndex(ByVal s As String) As String
        On Error Resume Next

        Dim l As String = s
        l = l.Replace(vbTab, "|")
        Dim c As Char() = {"|"}
        Dim d() As String = l.Split(c)
        l = d(3)

        Return l
    End Function
    ''' <summary>
    ''' The input is expected as "book|chapter|verse|...", so "01|1|1|text" gives "Genesis 1:1".
    ''' </summary>
    Public Function ReferenceFromVerse(ByVal s As String) As String
        On Error Resume Next

        Dim l As String = s
        Dim c As Char() = {"|"}
        Dim d() As String = l.Split(c)

        d(0) = GetBook(d(0))
        l = d(0) & " " & d(1) & ":" & d(2)

        Return l
    End Function

    Public Function GetBook(ByVal sIn As String) As String
        On Error Resume Next

        Dim tBook As Integer
        ' Only the first two characters are read. "05" gives 5 and "43" gives 43, which is John.
        ' Values above 66 are clamped to Revelation.
        If sIn.Chars(0) = "0" Then
            tBook = Val(sIn.Chars(1))
        Else
            Dim l As String
            l = sIn.Substring(0, 2)
            tBook = Val(l)
        End If
        If tBook > (BooksOfBible.Length - 1) Then
            tBook = BooksOfBible.Length - 1
        End If

        Return BooksOfBible(tBook)
    End Function

    Public Function GetBookFromRef(ByVal ref As String, ByVal cbook As Integer) As Integer
        Dim RetVal As Integer
        Dim sRef As String
        Try
            ' The colon becomes a space so that "john 3:16" splits into name and numbers. For a
            ' reference that starts with a digit, the first two tokens ("1 john") form the name.
            ' The first book whose lowercase name starts with that text wins, so "j" gives Joshua
            ' (6). If nothing matches or an error occurs, cbook is returned.
            ref = ref.ToLower
            ref = ref.Replace(":", " ")
            Dim s2 As Char() = New Char() {" "}
            Dim d() As String = ref.Split(s2)
            If Char.IsNumber(ref.Chars(0)) Then
                sRef = d(0) & " " & d(1)
            Else
                sRef = d(0)
            End If
            For i As Integer = 1 To (BooksOfBible.Length - 1)
                If BooksOfBible(i).ToLower.StartsWith(sRef) Then
                    RetVal = i
                    GoTo LeaveQuickly
                End If
            Next
            RetVal = cbook
        Catch ex As Exception
            RetVal = cbook
        End Try
LeaveQuickly:
        Return RetVal
    End Function

    Public Function GetChapterFromRef(ByVal Ref As String) As Integer
        Dim RetVal As Integer
        Try
            ' The reference is split on spaces, and the chapter is taken before the colon of the
            ' token after the name. "John 3:16" uses d(1) and "1 John 3:16" uses d(2), and both
            ' give 3. Empty or short references, or a non-numeric chapter, give 1.
            If (Ref Is Nothing) Or (Ref = "") Then RetVal = 1 : GoTo LeaveQuickly
            Dim c1() As Char = {" "}
            Dim c2() As Char = {":"}
            Dim d() As String = Ref.Split(c1)
            If d Is Nothing Then RetVal = 1 : GoTo LeaveQuickly
            Dim e() As String
            If Char.IsNumber(Ref.Chars(0)) Then
                If d.Length < 3 Then RetVal = 1 : GoTo LeaveQuickly
                e = d(2).Split(c2)
            Else
                If d.Length < 2 Then RetVal = 1 : GoTo LeaveQuickly
                e = d(1).Split(c2)
            End If
            RetVal = CInt(e(0))
        Catch ex As Exception
            RetVal = 1
        End Try
LeaveQuickly:
        Return RetVal
    End Function

    Public Function GetVerseFromRef(ByVal ref As String) As Integer
        Dim RetVal As Integer
        Try
            If (ref Is Nothing) Or (ref = "") Then RetVal = 1 : GoTo LeaveQuickly
            Dim c1() As Char = {" "}
            Dim c2() As Char = {":"}
            Dim d() As String = ref.Split(c1)
            If d Is Nothing Then RetVal = 1 : GoTo LeaveQuickly
            Dim e() As String
            If Char.IsNumber(ref.Chars(0)) Then
                If d.Length < 3 Then RetVal = 1 : GoTo LeaveQuickly
                e = d(2).Split(c2)
            Else
                If d.Length < 2 Then RetVal = 1 : GoTo LeaveQuickly
                e = d(1).Split(c2)
            End If
            ' A verse is taken only from a part after a colon, so "John 3:16" gives 16 while "John
            ' 3" gives 1.
            If (e Is Nothing) Or (e.Length < 2) Then RetVal = 1 : GoTo LeaveQuickly
            RetVal = CInt(e(1))
        Catch ex As Exception
            RetVal = 1
        End Try
LeaveQuickly:
        Return RetVal
    End Function

    Public Sub New(ByVal filename As String)
        ' Only "0.index" is checked, so the files are rebuilt only when the first book's index is
        ' missing.
        BibleFilename = filename & ".bible"
        ' The per-book files are built from the whole Bible when they are missing.
        If IO.File.Exists(IO.Path.GetFullPath(filename & "0.index")) = False Then CreateIndex(filename)
    End Sub

    Private Sub CreateIndex(ByVal filename As String)

        Try

            Dim sr As System.IO.StreamReader
            Dim r As String
            sr = New System.IO.StreamReader(BibleFilename)
            r = sr.ReadToEnd
            sr.Close()

            Dim BookTexts(65) As String
            Dim BookKeys(65) As String

            Dim b As Char() = {"@"}
            ' The whole Bible is split on "@" into records of the form "book|chapter|verse|text".
            ' The key is the first three fields plus a trailing "|", and the text is the record
            ' with that key removed. Book vi is appended to slot vi - 1, in file order, and each
            ' entry ends with "@". Each per-book split therefore lines up keys and texts and ends
            ' with an empty element. A record with fewer than three fields or a book number
            ' outside 1 to 66 raises an error. That error is shown in the MsgBox, and no files are
            ' written.
            Dim chList() As String = r.Split(b)

            Dim s As String
            Dim vi As Integer
            Dim c As Char() = {"|"}

            For Each s In chList
                Dim R2 As String = ""
                Dim c2() As String = s.Split(c)

                R2 = R2 & c2(0) & "|" & c2(1) & "|" & c2(2) & "|"
                vi = CInt(c2(0))

                BookTexts(vi - 1) = BookTexts(vi - 1) & s.Replace(R2, "") & "@"
                BookKeys(vi - 1) = BookKeys(vi - 1) & R2 & "@"

            Next

            Dim sw As IO.StreamWriter 'open a streamwriter object
            Dim x As Integer 'an integer to keep track of what loop we're in

            ' Slot x is written to files named with x, so file 0 holds Genesis. This matches the
            ' bi - 1 naming that StartRead uses.
            For x = 0 To 65 'perform all this code for each of the 66 books

                sw = New IO.StreamWriter(filename & CStr(x) & ".bible") 'write the filename by converting x into a string
                sw.Write(BookTexts(x)) 'write the temporary string contents
                sw.Close() 'close the streamwriter

                sw = New IO.StreamWriter(filename & CStr(x) & ".index") 'same thing for headings
                sw.Write(BookKeys(x))
                sw.Close() 'close.

                sw = Nothing

            Next

        Catch ex As Exception
            MsgBox(ex.StackTrace, MsgBoxStyle.OkOnly, ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Unload holds no code, so it has no effect.
    ''' </summary>
    Public Sub Unload()
        On Error Resume Next

    End Sub
End Class
