' Keeps a history of verse references, each stored with the time it was added, in the
' comma-separated file History.table beside the executable. InitializeHistory reads the file into
' the two parallel public arrays, and LoadVerseHistory fills a ListBox from those arrays.
' AddVerseHistory appends a line to the file, but it checks for duplicates only against the arrays
' and does not update them. New entries therefore reach the duplicate check and the list only
' after InitializeHistory runs again. Clear empties both the file and the arrays.
Imports System

Module History
    ''' <summary>
    ''' Parallel arrays: index i of HistoryVerse and HistoryDate come from the same file line, and
    ''' both stay Nothing when no line was read.
    ''' </summary>
    Public HistoryVerse() As String
    Public HistoryDate() As String
    Sub InitializeHistory()
        Dim objReader As IO.StreamReader = Nothing
        Try
            Dim info As String, arrInfo() As String, separator() As Char
            ' Resetting first keeps a reload from appending to earlier contents; an empty file
            ' leaves both arrays Nothing.
            HistoryVerse = Nothing
            HistoryDate = Nothing
            ' Creating an empty file here lets the StreamReader open without failing on first run.
            If IO.File.Exists(Application.StartupPath & "\History.table") = False Then
                IO.File.Create(Application.StartupPath & "\History.table").Close()
            End If
            Dim FILE_NAME As String = Application.StartupPath & "\History.table"
            objReader = New IO.StreamReader(FILE_NAME)
            separator = (",")
            Do While objReader.Peek() > -1
                info = objReader.ReadLine
                ' Field 0 is the reference and field 1 the date text; fields past the second are
                ' ignored.
                arrInfo = info.Split(separator)
                If HistoryVerse Is Nothing Then
                    ReDim HistoryVerse(0)
                    ReDim HistoryDate(0)
                    HistoryVerse(0) = arrInfo(0)
                    HistoryDate(0) = arrInfo(1)
                Else
                    ' Each line grows both arrays by one, e.g. length 3 becomes 4 and the new line
                    ' fills index 3.
                    ReDim Preserve HistoryVerse(HistoryVerse.Length)
                    ReDim Preserve HistoryDate(HistoryDate.Length)
                    HistoryVerse(HistoryVerse.Length - 1) = arrInfo(0)
                    HistoryDate(HistoryDate.Length - 1) = arrInfo(1)
                End If
            Loop
            objReader.Close()
            objReader = Nothing
        Catch
        Finally
            ' A line without a comma ends the reading early; the file is still closed.
            If objReader IsNot Nothing Then objReader.Close()
        End Try
    End Sub
    Sub Clear()
        Try
            ' Recreating the file after deleting it leaves an empty table; if deletion fails, the
            ' error is swallowed and the arrays keep their contents.
            IO.File.Delete(Application.StartupPath & "\History.table")
            IO.File.Create(Application.StartupPath & "\History.table").Close()
            HistoryVerse = Nothing
            HistoryDate = Nothing
        Catch ex As Exception
        End Try
    End Sub
    Sub AddVerseHistory(ByVal ref As String)
        Dim allowed As Boolean
        Dim dte As String, sw As IO.StreamWriter
        Dim i As Integer
        Try
            If IO.File.Exists(Application.StartupPath & "\History.table") = False Then
                IO.File.Create(Application.StartupPath & "\History.table").Close()
            End If
            ' Date text follows the current culture's default format.
            dte = Date.Now.ToString
            ' The file is opened for appending before the duplicate check, so it is opened even
            ' when nothing is written.
            sw = New IO.StreamWriter(Application.StartupPath & "\History.table", True)
            allowed = True
            If HistoryVerse IsNot Nothing Then
                For i = 0 To HistoryVerse.Length - 1
                    If HistoryVerse(i) = ref Then
                        allowed = False
                        Exit For
                    End If
                Next
            End If
            If allowed = True Then
                sw.WriteLine(ref & "," & dte)
            End If
            sw.Close()
            sw = Nothing
        Catch ex As Exception
        End Try
    End Sub
    Sub LoadVerseHistory(ByVal lst As ListBox)
        lst.Items.Clear()
        ' Both a Nothing array and an empty one return with the list already cleared.
        If HistoryVerse Is Nothing Then Exit Sub
        If HistoryVerse.Length < 1 Then Exit Sub
        Try
            Dim i As Integer
            ' Walks backwards so the latest verses list first; FindStringExact is a
            ' case-insensitive whole match, so only an item already listed keeps it out.
            For i = HistoryVerse.Length - 1 To 0 Step -1
                If HistoryDate(i) IsNot Nothing Then
                    ' Entries whose date text is shorter than two characters are skipped, e.g. a
                    ' line "John 3:16," with an empty date.
                    If HistoryDate(i).Length > 1 Then
                        If lst.FindStringExact(HistoryVerse(i)) < 0 Then
                            lst.Items.Add(HistoryVerse(i))
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
End Module
