Public Class MainMenuTests
    ''' <summary>Fills in the next open or save file dialog with this path and confirms it.</summary>
    Private Sub ChooseFile(ByVal path As String)
        ' ready waits for a visible form whose type is named DialogForm. Its private owner field
        ' holds the file dialog, whose private name box and open or save button are then filled in
        ' and pressed.
        Expect(Of Form)(Sub(f)
                            Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
                            Dim dialog = f.GetType().GetField("owner", flags).GetValue(f)
                            DirectCast(GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(dialog), ComboBox).Text = path
                            DirectCast(GetType(FileDialog).GetField("openSaveButton", flags).GetValue(dialog), Button).PerformClick()
                        End Sub, ready:=Function() Application.OpenForms.Cast(Of Form)().Any(Function(f) f.Visible AndAlso f.GetType().Name = "DialogForm"))
    End Sub

    Private Sub Toolbar(ByVal f As frmMainMenu, ByVal tip As String)
        ' First throws if no button carries this tooltip.
        Dim button = f.ToolBar1.Buttons.Cast(Of ToolBarButton)().First(Function(b) b.ToolTipText = tip)
        ' OnButtonClick is protected, so reflection calls it with the chosen button to raise
        ' ButtonClick as a real click would.
        GetType(ToolBar).GetMethod("OnButtonClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.ToolBar1, {New ToolBarButtonClickEventArgs(button)})
    End Sub

    <Fact>
    Public Sub SavesStartsAnewOpensAndRemovesFromTheVerseList()
        If RanApart(Me) Then Return
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "wth-test.vrs")
        ' Earlier runs may have left both files behind; File.Delete does nothing when a file is
        ' absent.
        IO.File.Delete(file)
        IO.File.Delete(file & ".empty")
        Dim views As New List(Of String)
        Expect(Of frmMainMenu)(Sub(f)
                                   CVLst.vlGroup(0).AddVerseByRef(1, 1, 1)
                                   CVLst.vlGroup(0).AddVerseByRef(43, 3, 16)
                                   ' MenuItem15 saves the two-verse list, which gives the "Verse
                                   ' list saved as:" message checked below.
                                   f.MenuItem15.PerformClick()
                               End Sub)
        ChooseFile(file)
        Answer("OK")
        Expect(Of frmMainMenu)(Sub(f)
                                   Toolbar(f, "New")
                                   views.Add(f.rtfVLst.Text)
                                   ' Saving the list emptied by New is expected to fail with
                                   ' "Could not save verse list.".
                                   Toolbar(f, "Save")
                               End Sub)
        ChooseFile(file & ".empty")
        Answer("OK")
        Expect(Of frmMainMenu)(Sub(f) Toolbar(f, "Open"))
        ChooseFile(file)
        Expect(Of frmMainMenu)(Sub(f)
                                   ' Opening the first file brings back both verses, Genesis 1:1
                                   ' and John 3:16.
                                   views.Add(String.Join(", ", f.lstVerses.Items.Cast(Of String)()))
                                   f.lstVerses.SelectedIndex = 0
                                   ' With index 0 selected, Button5 removes Genesis 1:1, so John
                                   ' 3:16 leads the text view.
                                   f.Button5.PerformClick()
                                   views.Add(f.rtfVLst.Text)
                                   f.Button3.PerformClick()
                               End Sub)
        Run()
        ' Skip keeps only the last two messages, those of the two saves.
        Assert.Equal({"Verse list saved as:" & vbCrLf & file, "Could not save verse list."}, Messages.Skip(Messages.Count - 2))
        Assert.Equal("(The verse list is empty.)", views(0))
        Assert.Equal("Genesis 1:1, John 3:16", views(1))
        Assert.StartsWith("(John 3:16)  For God so loved the world", views(2))
    End Sub

    Private Sub TypeCustomVerse()
        Expect(Of frmAdd)(Sub(f)
                              f.txtPassage.Text = "John 3:16"
                              f.rtfPassageText.Text = "For God so loved the world"
                              f.Button1.PerformClick()
                          End Sub)
    End Sub

    <Fact>
    Public Sub AddsACustomVerse()
        If RanApart(Me) Then Return
        Dim list As String = Nothing
        Expect(Of frmMainMenu)(Sub(f) f.Button11.PerformClick())
        TypeCustomVerse()
        Expect(Of frmMainMenu)(Sub(f)
                                   list = String.Join("|", f.lstVerses.Items.Cast(Of String)()) & "|" & f.rtfVLst.Text
                                   f.Button3.PerformClick()
                               End Sub)
        Run()
        ' lstVerses shows the typed reference, and the text view shows the typed text followed by
        ' a space.
        Assert.Equal("John 3:16|(John 3:16)  For God so loved the world ", list)
    End Sub

    <Fact>
    Public Sub ListensToTheVerseListUntilStopped()
        If RanApart(Me) Then Return
        Dim caption As String = Nothing, format As SpeechLib.SpeechAudioFormatType
        Expect(Of frmMainMenu)(Sub(f)
                                   wthSettings.NoSpeech = False
                                   ' Voice quality 0 must set the voice's output to 11 kHz 16-bit
                                   ' stereo; this is read from SpeakLib's private shared Voice
                                   ' field.
                                   wthSettings.optionVoiceQuality = 0
                                   CVLst.vlGroup(0).AddVerseByRef(1, 1, 1)
                                   CVLst.vlGroup(0).AddVerseByRef(43, 3, 16)
                                   ' The first press starts reading and turns the caption to Stop.
                                   f.SpeakButton.PerformClick()
                                   caption = f.SpeakButton.Text
                                   Dim voice = GetType(SpeakLib).GetField("Voice", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing)
                                   format = DirectCast(voice, SpeechLib.SpVoice).AudioOutputStream.Format.Type
                                   f.SpeakButton.PerformClick()
                                   f.Button3.PerformClick()
                               End Sub)
        Run()
        Assert.Equal("Stop", caption)
        Assert.Equal(SpeechLib.SpeechAudioFormatType.SAFT11kHz16BitStereo, format)
        ' Both verses go out in one Speak call. Each reference has its colon spoken as a space and
        ' four spaces before its text, and the full stop ending Genesis 1:1 is left out.
        Assert.Contains("speak: Genesis 1 1    In the beginning God created the heaven and the earth John 3 16    For God so loved", Output.ToString())
    End Sub

    <Fact>
    Public Sub QuizScoresTheAnswerAndShowsTheVerseBesideIt()
        If RanApart(Me) Then Return
        Dim result As String = Nothing
        Expect(Of frmMainMenu)(Sub(f)
                                   ' At skill 3, typing five of the ten words of Genesis 1:1
                                   ' scores 50%, a fail.
                                   wthSettings.QuizSkill = 3
                                   CVLst.vlGroup(0).AddVerseByRef(1, 1, 1)
                                   f.Button1.PerformClick()
                               End Sub)
        Expect(Of frmQuizOnVerse)(Sub(f)
                                      f.TextBox1.Text = "In the beginning God created"
                                      f.Button1.PerformClick()
                                  End Sub)
        Answer("OK")
        Expect(Of frmQuizOnVerse)(Sub(f)
                                      result = f.RichTextBox1.Text & "|" & f.Button4.Text
                                      f.Button4.PerformClick()
                                  End Sub)
        Expect(Of frmMainMenu)(Sub(f) f.Button3.PerformClick())
        Run()
        Assert.Equal("You failed!" & vbCrLf & "Your score was 50%", Messages.Last())
        Assert.Contains("Complete verse: " & vbCrLf & "In the beginning God created the heaven and the earth.", result)
        ' After a failed score, Button4 reads Accept.
        Assert.EndsWith("|Accept", result)
    End Sub

    ''' <summary>Quizzes Genesis 1:1 at this skill level with this answer; accepts a score under 100%.</summary>
    Private Sub QuizOnGenesis(ByVal skill As Integer, ByVal typed As String, ByVal perfect As Boolean)
        Expect(Of frmMainMenu)(Sub(f)
                                   wthSettings.QuizSkill = skill
                                   ' The verse is added only once, so every call in a test quizzes
                                   ' the same Genesis 1:1.
                                   If CVLst.vlGroup(0).objVerse Is Nothing Then CVLst.vlGroup(0).AddVerseByRef(1, 1, 1)
                                   f.Button1.PerformClick()
                               End Sub)
        Expect(Of frmQuizOnVerse)(Sub(f)
                                      f.TextBox1.Text = typed
                                      f.Button1.PerformClick()
                                  End Sub)
        Answer("OK")
        If Not perfect Then Expect(Of frmQuizOnVerse)(Sub(f) f.Button4.PerformClick())
    End Sub

    <Fact>
    Public Sub QuizBelowTheTopSkillCountsPartWordsButNoEmptyOnes()
        If RanApart(Me) Then Return
        QuizOnGenesis(2, "In the begin God creat the heav and the earth", True)
        QuizOnGenesis(3, "In the begin God creat the heav and the earth", False)
        QuizOnGenesis(2, "   ", False)
        Expect(Of frmMainMenu)(Sub(f) f.Button3.PerformClick())
        Run()
        ' Genesis 1:1 has ten words. At skill 2 the stems begin, creat and heav count, giving
        ' 100%; at skill 3 only the seven whole words count, giving 70%, which passes. Blank input
        ' has no words, so it scores 0%.
        Assert.Equal({"Congratulations, you passed!" & vbCrLf & "Your score was 100%", "Congratulations, you passed!" & vbCrLf & "Your score was 70%", "You failed!" & vbCrLf & "Your score was 0%"}, Messages.Skip(Messages.Count - 3))
    End Sub

    <Fact>
    Public Sub HistoryListsVersesOfTheFirstSessionAndOpensTheBibleAtOne()
        If RanApart(Me) Then Return
        ' Deleted so that the history holds only what this session adds.
        IO.File.Delete(IO.Path.Combine(Folder, "History.table"))
        Dim listed As String = Nothing, shown As String = Nothing, inView As Boolean, bold As Boolean
        ' Button6 opens frmAdd for the typed John 3:16, and Button8 then opens the history.
        Expect(Of frmMainMenu)(Sub(f) f.Button6.PerformClick())
        TypeCustomVerse()
        Expect(Of frmMainMenu)(Sub(f) f.Button8.PerformClick())
        Expect(Of frmVerseHistory)(Sub(f)
                                       listed = String.Join(", ", f.ListBox1.Items.Cast(Of String)())
                                       f.ListBox1.SelectedIndex = 0
                                       f.Button1.PerformClick()
                                   End Sub)
        Expect(Of frmBible)(Sub(f)
                                shown = f.cboReference.Text
                                Dim verse = f.rtfBible.Text.IndexOf("For God so loved")
                                ' The verse's first character must lie inside the visible box, so
                                ' the explorer has scrolled to it, and it must be bold.
                                inView = f.rtfBible.ClientRectangle.Contains(f.rtfBible.GetPositionFromCharIndex(verse))
                                f.rtfBible.Select(verse, 1)
                                bold = f.rtfBible.SelectionFont.Bold
                                f.Button4.PerformClick()
                            End Sub)
        Expect(Of frmMainMenu)(Sub(f) f.Button3.PerformClick())
        Run(firstStart:=True)
        Assert.Equal("John 3:16", listed)
        Assert.Equal("John 3:16", shown)
        Assert.Equal({True, True}, {inView, bold})
    End Sub

    <Fact>
    Public Sub HistoryListsVersesWhoseReferencesBeginAlike()
        If RanApart(Me) Then Return
        ' These two references begin alike, 1:1 and 1:10; both must be listed, with the one
        ' written last first.
        IO.File.WriteAllLines(IO.Path.Combine(Folder, "History.table"), {"Genesis 1:1," & Date.Now, "Genesis 1:10," & Date.Now})
        Dim listed As String = Nothing
        Expect(Of frmMainMenu)(Sub(f) f.MenuItem4.PerformClick())
        Expect(Of frmVerseHistory)(Sub(f)
                                       listed = String.Join(", ", f.ListBox1.Items.Cast(Of String)())
                                       f.Button2.PerformClick()
                                   End Sub)
        Expect(Of frmMainMenu)(Sub(f) f.Button3.PerformClick())
        Run()
        Assert.Equal("Genesis 1:10, Genesis 1:1", listed)
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersionAndExitEndsTheProgram()
        If RanApart(Me) Then Return
        Dim version As String = Nothing
        Expect(Of frmMainMenu)(Sub(f) f.MenuItem12.PerformClick())
        Expect(Of frmCredits)(Sub(f)
                                  version = f.Label2.Text
                                  f.Button1.PerformClick()
                              End Sub)
        Expect(Of frmMainMenu)(Sub(f) f.MenuItem9.PerformClick())
        Run()
        ' The version must have at least two numeric parts, such as 1.0.
        Assert.Matches("^Version [0-9]+(\.[0-9]+)+$", version)
    End Sub
End Class
