Public Class FormattedVerseList
    Public LastGroup As Integer

    ''' <summary>
    ''' Each entry in objVerses can span a run of consecutive verses from one chapter, built up one
    ''' verse at a time by AddVerseByRef.
    ''' </summary>
    Structure VersesGroup
        Public VCount As Integer 'VerseCount
        Public objVerses() As Verses ' Every verse of a variable
        Public Name As String 'the name of the group
        Public LastVerseIndex As Integer 'the last verse index number of the array

        ''' <summary>
        ''' Grows objVerses by one slot and points LastVerseIndex at it. A Nothing array becomes a
        ''' one-element array at index 0.
        ''' </summary>
        Private Sub AddVerse()
            On Error Resume Next
            If objVerses Is Nothing Then 'if there is no verse group, then create one
                ReDim objVerses(0) 'create the array
                LastVerseIndex = 0
                Return
            Else 'assuming there are verses in the group already
                ' ReDim to the current Length adds exactly one element, e.g. length 3 becomes
                ' indices 0 to 3.
                ReDim Preserve objVerses(objVerses.Length)
                LastVerseIndex = objVerses.Length - 1 'set the LastVerseIndex
            End If
        End Sub

        Structure Verses
            Public BookIndex ' the book the verse starts at
            Public ChapterIndex 'which chapter the verses start on
            Public VerseIndex_LowerBound As Integer ' which starts which verse
            Public VerseIndex_UpperBound As Integer 'which verse ends the group
            Public ReferenceName As String
            Public Contents As String

            Public ScriptureText() As String
        End Structure

        Public Sub AddVerseByRef(ByVal Book As Integer, ByVal Chapter As Integer, ByVal Verse_LowerBound As Integer, ByVal Verse_UpperBound As Integer, ByVal oldvlist As VerseList, ByVal oldvlist_i As Integer)
            On Error Resume Next
            Dim CreateNewVerse = True
            Dim Vi As Integer
            If objVerses Is Nothing = False Then
                If objVerses.Length > 0 Then
                    For i = 0 To objVerses.Length - 1
                        ' A verse joins an existing entry only if the book and chapter match and
                        ' its upper bound is exactly one past that entry's upper bound. For
                        ' example, an entry for 3:16 takes 3:17 and becomes 3:16-17 with the
                        ' entry's lower bound kept.
                        If (objVerses(i).BookIndex = Book) And (objVerses(i).ChapterIndex = Chapter) And (Verse_UpperBound = objVerses(i).VerseIndex_UpperBound + 1) Then
                            ' An entry that already spans four verses takes no more, and the scan
                            ' continues, so the verse opens a new entry unless a later entry
                            ' matches.
                            If objVerses(i).VerseIndex_UpperBound - objVerses(i).VerseIndex_LowerBound < 3 Then 'make verse groups no more than 4
                                Verse_LowerBound = objVerses(i).VerseIndex_LowerBound
                                Vi = i
                                CreateNewVerse = False
                                VCount = VCount + 1
                                Exit For
                            Else
                                VCount = 0
                            End If
                        End If
                    Next
                End If
            End If

            If CreateNewVerse Then
                AddVerse()
                Vi = LastVerseIndex
            End If

            With objVerses(Vi)
                .BookIndex = Book
                .ChapterIndex = Chapter
                .VerseIndex_LowerBound = Verse_LowerBound
                .VerseIndex_UpperBound = Verse_UpperBound
                ' Contents is rebuilt from scratch on every merge, re-collecting every verse in
                ' the range from oldvlist.
                .Contents = ""
                If Verse_LowerBound = Verse_UpperBound Then
                    .ReferenceName = CBible.BooksOfBible(Book) & " " & Chapter & ":" & Verse_LowerBound
                    ' A single verse takes its text straight from oldvlist_i with no lookup.
                    .Contents &= oldvlist.vlGroup(0).objVerse(oldvlist_i).Contents
                Else
                    .ReferenceName = CBible.BooksOfBible(Book) & " " & Chapter & ":" & Verse_LowerBound & "-" & Verse_UpperBound
                    For tmpI = Verse_LowerBound To Verse_UpperBound
                        ' A verse missing from oldvlist yields Nothing and adds no text to the
                        ' range. One space goes between one verse's text and the next.
                        If tmpI > Verse_LowerBound Then objVerses(Vi).Contents &= " "
                        objVerses(Vi).Contents &= GetVerseContents(Book, Chapter, tmpI, oldvlist)
                    Next
                End If
            End With

        End Sub

        ''' <summary>
        ''' Linear search of the first group of oldvlist only.
        ''' </summary>
        Private Function GetVerseContents(ByVal b As Integer, ByVal c As Integer, ByVal i As Integer, ByVal oldvlist As VerseList) As String
            On Error Resume Next
            For ir = 0 To oldvlist.vlGroup(0).objVerse.Length - 1
                If oldvlist.vlGroup(0).objVerse(ir).BookIndex = b And oldvlist.vlGroup(0).objVerse(ir).ChapterIndex = c And oldvlist.vlGroup(0).objVerse(ir).VerseIndex = i Then
                    Return oldvlist.vlGroup(0).objVerse(ir).Contents
                End If
            Next
            Return Nothing
        End Function
        
    End Structure

    Public vlGroups() As VersesGroup

    Public Sub New()
        MyBase.New()
        On Error Resume Next
        vlGroups = Nothing
        ' The constructor always creates group 0, so vlGroups is never Nothing afterwards.
        LastGroup = AddGroup()
    End Sub

    Public Function AddGroup() As Integer
        On Error Resume Next
        If vlGroups Is Nothing Then
            ReDim vlGroups(0)
            Return 0
        Else
            ReDim Preserve vlGroups(vlGroups.Length)
            Return vlGroups.Length - 1
        End If
    End Function

   
End Class
