''' <summary>
''' Exercises the Bible explorer, frmBible, through the running program, and BibleReader directly.
''' Each UI test queues an action for each form it expects, in the order the forms should come up,
''' then calls Run. The lambdas store what they see in locals, and the asserts read those locals
''' after Run returns. The test Bible is small: its Genesis has only two chapters.
''' </summary>
Public Class BibleTests
    ''' <summary>Opens the Bible explorer from the main menu and runs act on it, then closes both.</summary>
    Private Sub InBible(ByVal act As Action(Of frmBible), Optional ByVal after As Action(Of frmMainMenu) = Nothing)
        ' The menu's Button4 opens the explorer and the explorer's Button4 closes it; then after,
        ' if given, runs on the menu before the menu's Button3 closes it.
        Expect(Of frmMainMenu)(Sub(f) f.Button4.PerformClick())
        Expect(Of frmBible)(Sub(f)
                                act(f)
                                f.Button4.PerformClick()
                            End Sub)
        Expect(Of frmMainMenu)(Sub(f)
                                   If after IsNot Nothing Then after(f)
                                   f.Button3.PerformClick()
                               End Sub)
        Run()
    End Sub

    ''' <summary>
    ''' Jumps to ref with cmdGoVerse, then presses the stepping button, so the result is where one
    ''' step from ref lands.
    ''' </summary>
    Private Function Go(ByVal f As frmBible, ByVal ref As String, ByVal button As Button) As String
        f.cboReference.Text = ref
        f.cmdGoVerse.PerformClick()
        button.PerformClick()
        Return f.cboReference.Text
    End Function

    <Fact>
    Public Sub AddsTheVerseTypedInTheExplorerToTheList()
        If RanApart(Me) Then Return
        Dim shown As String = Nothing, books As Integer, list As String = Nothing
        InBible(Sub(f)
                    books = f.treeBible.Nodes.Count
                    f.cboReference.Text = "John 3:16"
                    f.cmdGoVerse.PerformClick()
                    shown = f.rtfBible.Text
                    f.Button3.PerformClick()
                End Sub,
                Sub(f) list = f.rtfVLst.Text)
        Assert.Equal(66, books)
        ' The explorer writes a verse as chapter:verse and two spaces; the list writes the full
        ' reference in brackets and two spaces.
        Assert.Contains("3:16  For God so loved the world", shown)
        Assert.Contains("(John 3:16)  For God so loved the world", list)
    End Sub

    <Fact>
    Public Sub StepsAcrossChapterAndBookEnds()
        If RanApart(Me) Then Return
        Dim seen As New List(Of String)
        InBible(Sub(f)
                    seen.Add(Go(f, "Genesis 1:31", f.btnNext))
                    seen.Add(Go(f, "Genesis 2:25", f.btnNext))
                    seen.Add(Go(f, "Exodus 1:1", f.btnPrevious))
                    seen.Add(Go(f, "Exodus 1:1", f.btnFirst))
                    seen.Add(Go(f, "Genesis 1:5", f.btnLast))
                    seen.Add(Go(f, "Genesis 2:5", f.btnFirst))
                    seen.Add(Go(f, "Genesis 1:31", f.btnLast))
                    seen.Add(Go(f, "John 3:36", f.btnFirst))
                End Sub)
        ' Next and Previous cross chapter and book ends: Genesis 1:31 goes to 2:1, and Genesis
        ' 2:25 goes to Exodus 1:1 and back. First and Last move one chapter back or on, keeping
        ' the verse number within that chapter's size. So Genesis 1:5 with Last gives 2:5, Exodus
        ' 1:1 with First gives Genesis 2:1, and John 3:36 with First gives John 2:25.
        Assert.Equal({"Genesis 2:1", "Exodus 1:1", "Genesis 2:25", "Genesis 2:1", "Genesis 2:5", "Genesis 1:5", "Genesis 2:25", "John 2:25"}, seen)
    End Sub

    <Fact>
    Public Sub RandomVerseShowsOnlyVersesThatExist()
        If RanApart(Me) Then Return
        Dim missing As New List(Of String)
        InBible(Sub(f)
                    For i = 1 To 40
                        ' Button6 picks a random verse; its reference is parsed back and looked
                        ' up, and one that finds no verse is recorded as missing.
                        f.Button6.PerformClick()
                        Dim ref = f.cboReference.Text
                        Dim b = CBible.GetBookFromRef(ref, 0)
                        CBible.StartRead(b)
                        If CBible.GetVerseX(b, CBible.GetChapterFromRef(ref), CBible.GetVerseFromRef(ref)) Is Nothing Then missing.Add(ref)
                    Next
                End Sub)
        Assert.Empty(missing)
    End Sub

    ''' <summary>Clicks the box where text stands in it.</summary>
    Private Sub ClickAt(ByVal box As RichTextBox, ByVal text As String)
        ' One past the match puts the caret inside the text; when the text is absent, IndexOf
        ' gives -1 and the caret lands at 0.
        box.SelectionStart = box.Text.IndexOf(text) + 1
        ' OnClick is protected, so reflection calls it to raise Click with the caret already
        ' placed.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(box, {EventArgs.Empty})
    End Sub

    ''' <summary>Whether the last character of this verse's text in the explorer is bold.</summary>
    Private Function EndsBold(ByVal f As frmBible, ByVal verse As String) As Boolean
        ' For "and there was light." at index i, this selects the one character at i + 19, its
        ' full stop.
        f.rtfBible.Select(f.rtfBible.Text.IndexOf(verse) + verse.Length - 1, 1)
        Return f.rtfBible.SelectionFont.Bold
    End Function

    <Fact>
    Public Sub ClicksOnReferencesShowTheirVerseHighlightedWhole()
        If RanApart(Me) Then Return
        Dim shown As New List(Of String), bold As New List(Of Boolean)
        Expect(Of frmMainMenu)(Sub(f)
                                   ' Book 43 is John, so the list gets John 3:16 and John 1:10.
                                   CVLst.vlGroup(0).AddVerseByRef(43, 3, 16)
                                   CVLst.vlGroup(0).AddVerseByRef(43, 1, 10)
                                   f.Button4.PerformClick()
                               End Sub)
        Expect(Of frmBible)(Sub(f) ClickAt(f.rtfBible, "1:3  "))
        Answer("OK")
        Expect(Of frmBible)(Sub(f)
                                shown.Add(f.cboReference.Text)
                                ' Verse 1:1 must end in regular weight and 1:3 in bold, so the
                                ' clicked verse is bold up to its last character and its neighbour
                                ' is not.
                                bold.Add(EndsBold(f, "the heaven and the earth."))
                                bold.Add(EndsBold(f, "and there was light."))
                                f.cboReference.Text = "Ezra 1:1"
                                f.cmdGoVerse.PerformClick()
                                ' A book name inside verse text counts as a reference: Ezra 1:1
                                ' names Jeremiah, and clicking it opens Jeremiah 1:1.
                                ClickAt(f.rtfBible, "Jeremiah")
                            End Sub)
        Answer("OK")
        Expect(Of frmBible)(Sub(f)
                                shown.Add(f.cboReference.Text)
                                f.cboReference.Text = "Genesis 1:1"
                                f.cmdGoVerse.PerformClick()
                                ' This click lands at the end of verse 1:3, just before the 1:4
                                ' marker, and the test expects Genesis 1:4.
                                ClickAt(f.rtfBible, "ight.  1:4")
                            End Sub)
        Answer("OK")
        Expect(Of frmBible)(Sub(f)
                                shown.Add(f.cboReference.Text)
                                ClickAt(f.rtfVLst, "(John 3:16)")
                                shown.Add(f.cboReference.Text)
                                ' The list writes the second John verse as (1:10), without its
                                ' book; clicking it still opens John 1:10.
                                ClickAt(f.rtfVLst, "(1:10)")
                                shown.Add(f.cboReference.Text)
                                f.Button4.PerformClick()
                            End Sub)
        Expect(Of frmMainMenu)(Sub(f) f.Button3.PerformClick())
        Run()
        Assert.Equal({"Genesis 1:3", "Jeremiah 1:1", "Genesis 1:4", "John 3:16", "John 1:10"}, shown)
        Assert.Equal({False, True}, bold)
    End Sub

    <Fact>
    Public Sub ListensToTheVerseTheChapterOrTheList()
        If RanApart(Me) Then Return
        InBible(Sub(f)
                    CVLst.vlGroup(0).AddVerseByRef(43, 3, 16)
                    f.cboReference.Text = "John 3:16"
                    f.cmdGoVerse.PerformClick()
                    ' Each option's button is pressed twice. The asserts only check that three
                    ' spoken forms appear, in any order: the verse, the chapter and the list
                    ' entry.
                    For Each r In {f.RadioButton2, f.RadioButton1, f.RadioButton3}
                        r.Checked = True
                        f.Button2.PerformClick()
                        f.Button2.PerformClick()
                    Next
                End Sub)
        Dim s = Output.ToString()
        Assert.Contains("speak: John 3 16 For God so loved", s)
        Assert.Contains("speak: John chapter 3There was a man of the Pharisees", s)
        Assert.Contains("speak: John 3, 16    For God so loved", s)
    End Sub

    <Fact>
    Public Sub ReadsReferencesWithNumberedBooksAndMissingParts()
        ' BibleReader runs directly on the kjv files, with no window and no RanApart check.
        Dim bible As New BibleReader(IO.Path.Combine(Folder, "kjv", "kjv"))
        ' A numbered book is read whole, so "1 John" is book 62; a reference without a verse, in
        ' any case, gives verse 1, as "john 3" gives 43, 3, 1.
        Assert.Equal({62, 2, 3}, {bible.GetBookFromRef("1 John 2:3", 0), bible.GetChapterFromRef("1 John 2:3"), bible.GetVerseFromRef("1 John 2:3")})
        Assert.Equal({43, 3, 1}, {bible.GetBookFromRef("john 3", 0), bible.GetChapterFromRef("john 3"), bible.GetVerseFromRef("john 3")})
        ' An unknown book name returns the second argument, here 7.
        Assert.Equal(7, bible.GetBookFromRef("Nowhere 1:1", 7))
        ' In this Bible, Genesis has 2 chapters and its chapter 2 has 25 verses.
        Assert.Equal({2, 25}, {bible.GetChapterBounds(1), bible.GetVerseBounds(1, 2)})
    End Sub
End Class
