''' <summary>
''' Drives the tutor end to end, each test in a process of its own. What was spoken is read back
''' from the standard output that Run captures, keeping only the lines that start with "speak: ".
''' StartTutor queues the main-menu setup. Each test then queues its viewport, quiz and message
''' steps in the order the program shows those windows, and calls Run to play them. The last test
''' builds the Bible reader and verse lists directly instead, and checks how two adjacent verses
''' merge.
''' </summary>
Public Class TutorTests
    ''' <summary>
    ''' A list of Genesis 1:1 and 1:3, five words a step, one round, speech and music, a quiz per step
    ''' when asked;
    ''' starts the tutor from the main menu and declines to save the list.
    ''' </summary>
    Private Sub StartTutor(ByVal quiz As Boolean)
        ' These settings are changed in the running program just before Button2 starts the tutor,
        ' so they hold only for this test's process.
        Expect(Of frmMainMenu)(Sub(f)
                                   wthSettings.ShowTest = quiz
                                   wthSettings.WPS = 5
                                   wthSettings.WaitTime = 1
                                   wthSettings.NumberOfRounds = 1
                                   wthSettings.InfiniteRounds = False
                                   wthSettings.NoSpeech = False
                                   wthSettings.optionVoiceRate = 10
                                   wthSettings.optionPlayMidi = True
                                   wthSettings.DrawImages = True
                                   CVLst.vlGroup(0).AddVerseByRef(1, 1, 1)
                                   CVLst.vlGroup(0).AddVerseByRef(1, 1, 3)
                                   f.Button2.PerformClick()
                               End Sub)
        Answer("No")
    End Sub

    ''' <summary>
    ''' Output keeps growing while the program runs, so ready checks that call this see what has
    ''' been spoken up to that moment.
    ''' </summary>
    Private Function Spoken() As String()
        Return Output.ToString().Split({Environment.NewLine}, StringSplitOptions.None).Where(Function(l) l.StartsWith("speak: ")).ToArray()
    End Function

    <Fact>
    Public Sub ShowsEachVerseAFewWordsAStepWithBackdropMusicAndQuiz()
        If RanApart(Me) Then Return
        Dim backdrop As Boolean, quizzes As New List(Of String), reference As Point
        StartTutor(quiz:=True)
        ' This step waits until the first speech has happened, so that the viewport is up and the
        ' tutor is running.
        Expect(Of frmViewport)(Sub(f)
                                   backdrop = frmViewport.BackBitmap IsNot Nothing
                                   f.WindowState = FormWindowState.Normal
                                   ' The fixed height of 600 fixes the reference position asserted
                                   ' below; a TutorRefFontSize of 20, for example, gives Y = 600 -
                                   ' 55 = 545.
                                   f.Size = New Size(1100, 600)
                               End Sub, Function() Spoken().Length > 0)
        ' Five quiz windows are expected in turn, and the fifth must ask about Genesis 1:3.
        For i = 1 To 5
            Expect(Of frmQuizOnVerse)(Sub(f)
                                          quizzes.Add(f.Label1.Text)
                                          reference = frmViewport.ScriptureRefRect
                                          f.Button4.PerformClick()
                                      End Sub)
        Next
        ' Answers the finishing message, which the last assertion reads through Messages.Last().
        Answer("No")
        ' Run returns only once Global.main returns, which this click on the main menu allows.
        Expect(Of frmMainMenu)(Sub(f) f.Button3.PerformClick())
        Run()
        Dim s = Spoken()
        ' A reference is spoken with spaces in place of the colon, and each step repeats the verse
        ' so far with a trailing space.
        Assert.Equal({"speak: Genesis 1 1", "speak: In the beginning God created "}, s.Take(2))
        Assert.StartsWith("speak: In the beginning God created the heaven ", s(2))
        Assert.Contains("speak: Genesis 1 3", s)
        Assert.True(backdrop)
        Assert.Contains("music: ", Output.ToString())
        Assert.Equal("What does Genesis 1:3 say so far?", quizzes(4))
        Assert.Equal(New Point(0, 600 - (wthSettings.TutorRefFontSize + 35)), reference)
        Assert.StartsWith("The tutor is finished.", Messages.Last())
    End Sub

    <Fact>
    Public Sub AKeySkipsTheVerseAndEscapeEndsTheTutor()
        If RanApart(Me) Then Return
        StartTutor(quiz:=False)
        ' Space after the first step skips the rest of 1:1, so the next speech is the 1:3
        ' reference.
        Expect(Of frmViewport)(Sub(f) Press(f, Keys.Space), Function() Spoken().Contains("speak: In the beginning God created "))
        Expect(Of frmViewport)(Sub(f) Press(f, Keys.Escape), Function() Spoken().Contains("speak: Genesis 1 3"))
        Answer("No")
        Expect(Of frmMainMenu)(Sub(f) f.Button3.PerformClick())
        Run()
        Assert.Equal({"speak: Genesis 1 1", "speak: In the beginning God created ", "speak: Genesis 1 3"}, Spoken())
    End Sub

    <Fact>
    Public Sub JoinsTheVersesOfARunWithOneSpace()
        If RanApart(Me) Then Return
        CBible = New BibleReader(IO.Path.Combine(Folder, "kjv", "kjv"))
        CVLst = New VerseList
        CVLst.vlGroup(0).AddVerseByRef(1, 1, 1)
        CVLst.vlGroup(0).AddVerseByRef(1, 1, 2)
        Dim run As New FormattedVerseList
        run.vlGroups(0).AddVerseByRef(1, 1, 1, 1, CVLst, 0)
        ' Both verses end up in objVerses(0) as one run named "Genesis 1:1-2", with their texts
        ' joined by a single space.
        run.vlGroups(0).AddVerseByRef(1, 1, 2, 2, CVLst, 1)
        Assert.Equal("Genesis 1:1-2", run.vlGroups(0).objVerses(0).ReferenceName)
        Assert.Equal(CVLst.vlGroup(0).objVerse(0).Contents & " " & CVLst.vlGroup(0).objVerse(1).Contents, run.vlGroups(0).objVerses(0).Contents)
    End Sub
End Class
