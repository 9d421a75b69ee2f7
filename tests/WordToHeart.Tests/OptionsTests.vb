Public Class OptionsTests
    <Fact>
    Public Sub TestsVoiceAndMusicSavesSettingsAndRestoresDefaults()
        If RanApart(Me) Then Return
        Dim voices As String = Nothing, saved As New DataSet, held As IO.FileStream = Nothing
        Expect(Of frmMainMenu)(Sub(f)
                                   wthSettings.NoSpeech = False
                                   wthSettings.NoDX = False
                                   wthSettings.optionPlayMidi = True
                                   f.MenuItem7.PerformClick()
                               End Sub)
        Expect(Of SetupTutor)(Sub(f)
                                  voices = String.Join(", ", f.lstVoices.Items.Cast(Of String)())
                                  ' Button1 tests the voice, which must speak John 3:16 with a
                                  ' comma after the chapter.
                                  f.Button1.PerformClick()
                                  f.TabControl1.SelectedTab = f.TabPage2
                                  f.Button3.PerformClick()
                                  f.Button5.PerformClick()
                                  ' A value of 4 words per second must be saved as "4" in the
                                  ' WordsPerSecond column.
                                  f.TrackBar1.Value = 4
                                  f.btnDone.PerformClick()
                              End Sub)
        Expect(Of frmMainMenu)(Sub(f)
                                   saved.ReadXml(IO.Path.Combine(Folder, "Settings.xml"))
                                   f.MenuItem7.PerformClick()
                               End Sub)
        Expect(Of SetupTutor)(Sub(f)
                                  ' Holding Settings.xml open with no sharing makes the next save
                                  ' fail, which must show "Your settings could not be saved:".
                                  held = IO.File.Open(IO.Path.Combine(Folder, "Settings.xml"), IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.None)
                                  f.btnDone.PerformClick()
                              End Sub)
        Answer("OK")
        Expect(Of frmMainMenu)(Sub(f)
                                   ' The lock is released before Button2 restores the defaults,
                                   ' which must delete Settings.xml; its message comes last, so
                                   ' the save failure is second to last.
                                   held.Close()
                                   f.MenuItem7.PerformClick()
                               End Sub)
        Expect(Of SetupTutor)(Sub(f) f.Button2.PerformClick())
        Answer("OK")
        Expect(Of frmMainMenu)(Sub(f) f.Button3.PerformClick())
        Run()
        Assert.Equal("Stand-in Voice", voices)
        Assert.StartsWith("Your settings could not be saved:", Messages(Messages.Count - 2))
        Assert.Contains("speak: John 3, 16  For God so loved the world", Output.ToString())
        Assert.Matches("music: .*Ambient Music.*blank\.mid", Output.ToString())
        Assert.Equal("4", saved.Tables(0).Rows(0)("WordsPerSecond"))
        ' After the defaults are restored, WPS still reads 4.
        Assert.Equal(4, wthSettings.WPS)
        Assert.False(IO.File.Exists(IO.Path.Combine(Folder, "Settings.xml")))
    End Sub

    <Fact>
    Public Sub KeepsColoursAndFontStylesAcrossARestart()
        If RanApart(Me) Then Return
        Dim firstSaved As New DataSet
        Expect(Of frmMainMenu)(Sub(f)
                                   ' The first start has saved a black background as its ARGB
                                   ' integer, written as text.
                                   firstSaved.ReadXml(IO.Path.Combine(Folder, "Settings.xml"))
                                   f.MenuItem7.PerformClick()
                               End Sub)
        Expect(Of SetupTutor)(Sub(f)
                                  f.picBackgroundColor.BackColor = Color.Navy
                                  f.picShadowColor.BackColor = Color.Red
                                  ' Only the italic style is set here; btnDone must keep it
                                  ' together with both colours.
                                  f.lblTutorScriptureFontColor.Font = New Font(f.lblTutorScriptureFontColor.Font, FontStyle.Italic)
                                  f.btnDone.PerformClick()
                              End Sub)
        Expect(Of frmMainMenu)(Sub(f) f.MenuItem7.PerformClick())
        ' Opening the window and pressing Done again must not lose the values before the restart.
        Expect(Of SetupTutor)(Sub(f) f.btnDone.PerformClick())
        Expect(Of frmMainMenu)(Sub(f) f.Button3.PerformClick())
        Run(firstStart:=True)
        Assert.Equal(CStr(Color.Black.ToArgb()), firstSaved.Tables(0).Rows(0)("BackgroundColor"))
        ' Clearing CfgDS and wthSettings and then reloading from the XML acts as a restart.
        CfgDS = New DataSet
        wthSettings = Nothing
        XmlSettings.LoadXmlSettings()
        Assert.Equal({Color.Navy.ToArgb(), Color.Red.ToArgb()}, {wthSettings.BackgroundColor, wthSettings.ShadowColor})
        Assert.Equal(FontStyle.Italic, wthSettings.TutorScriptureFontStyle)
    End Sub

    <Fact>
    Public Sub CancelPutsBackWhatTheVoiceTestChangedAndEveryButtonLiesInItsPage()
        If RanApart(Me) Then Return
        Dim outside As New List(Of String), rate As Integer
        Expect(Of frmMainMenu)(Sub(f)
                                   wthSettings.NoSpeech = False
                                   wthSettings.optionVoiceRate = 2
                                   f.MenuItem7.PerformClick()
                               End Sub)
        Expect(Of SetupTutor)(Sub(f)
                                  For Each page As TabPage In f.TabControl1.TabPages
                                      For Each b In page.Controls.OfType(Of Button)()
                                          ' Every button must lie wholly inside the client area of
                                          ' its tab page.
                                          If Not page.ClientRectangle.Contains(b.Bounds) Then outside.Add(b.Text)
                                      Next
                                  Next
                                  ' The voice test at rate -8 changes the voice rate; Cancel must
                                  ' put optionVoiceRate back to 2.
                                  f.trkVoiceStartSpeed.Value = -8
                                  f.Button1.PerformClick()
                                  f.btnCancel.PerformClick()
                              End Sub)
        Expect(Of frmMainMenu)(Sub(f)
                                   rate = wthSettings.optionVoiceRate
                                   f.Button3.PerformClick()
                               End Sub)
        Run()
        Assert.Empty(outside)
        Assert.Equal(2, rate)
    End Sub

    <Fact>
    Public Sub TheTutorTakesItsBackdropFromTheImagesFolderChosen()
        If RanApart(Me) Then Return
        Dim images = IO.Path.Combine(IO.Path.GetTempPath(), "wth-images")
        IO.Directory.CreateDirectory(images)
        ' A 7 by 5 image, so a backdrop 7 pixels wide can only be this file.
        Using b As New Bitmap(7, 5)
            b.Save(IO.Path.Combine(images, "seven.jpg"), Imaging.ImageFormat.Jpeg)
        End Using
        Dim width As Integer
        Expect(Of frmMainMenu)(Sub(f)
                                   CVLst.vlGroup(0).AddVerseByRef(1, 1, 1)
                                   f.MenuItem7.PerformClick()
                               End Sub)
        Expect(Of SetupTutor)(Sub(f)
                                  f.txtImgDir.Text = images
                                  f.chkDrawImages.Checked = True
                                  f.chkPlayMusic.Checked = False
                                  f.btnDone.PerformClick()
                              End Sub)
        Expect(Of frmMainMenu)(Sub(f) f.Button2.PerformClick())
        Answer("No")
        Expect(Of frmViewport)(Sub(f)
                                   width = frmViewport.BackBitmap.Width
                                   Press(f, Keys.Escape)
                               End Sub, Function() frmViewport.BackBitmap IsNot Nothing)
        Answer("No")
        Expect(Of frmMainMenu)(Sub(f) f.Button3.PerformClick())
        Try
            Run(firstStart:=True)
        Finally
            ' Settings.xml keeps the chosen folder, so it is removed even when the run fails.
            IO.File.Delete(IO.Path.Combine(Folder, "Settings.xml"))
        End Try
        Assert.Equal(7, width)
    End Sub

    <Fact>
    Public Sub OpensTheBibleFileChosenAtTheNextStart()
        If RanApart(Me) Then Return
        Dim bibles = IO.Path.Combine(IO.Path.GetTempPath(), "wth-bibles")
        If IO.Directory.Exists(bibles) Then IO.Directory.Delete(bibles, True)
        IO.Directory.CreateDirectory(bibles)
        Dim other = IO.Path.Combine(bibles, "other.bible")
        ' A copy of the kjv text with one phrase changed shows which Bible the explorer has read.
        IO.File.WriteAllText(other, IO.File.ReadAllText(IO.Path.Combine(Folder, "kjv", "kjv.bible")).Replace("In the beginning", "At the beginning"))
        Dim shown As String = Nothing
        Expect(Of frmMainMenu)(Sub(f) f.MenuItem7.PerformClick())
        Expect(Of SetupTutor)(Sub(f)
                                  f.TextBox2.Text = other
                                  f.btnDone.PerformClick()
                              End Sub)
        Expect(Of frmMainMenu)(Sub(f) f.Button3.PerformClick())
        Try
            ' The first Run saves the choice; the second starts the program again so it reads that
            ' choice.
            Run(firstStart:=True)
            Expect(Of frmMainMenu)(Sub(f) f.Button4.PerformClick())
            Expect(Of frmBible)(Sub(f)
                                    shown = f.rtfBible.Text
                                    f.Button4.PerformClick()
                                End Sub)
            Expect(Of frmMainMenu)(Sub(f) f.Button3.PerformClick())
            Run()
        Finally
            IO.File.Delete(IO.Path.Combine(Folder, "Settings.xml"))
        End Try
        Assert.Contains("1:1  At the beginning God created", shown)
        ' The program makes its index file beside the chosen Bible.
        Assert.True(IO.File.Exists(IO.Path.Combine(bibles, "other0.index")))
    End Sub

    <Fact>
    Public Sub HelpHandsTheReadmeBesideTheProgramToTheDesktop()
        If RanApart(Me) Then Return
        Dim bin = IO.Path.Combine(IO.Path.GetTempPath(), "wth-bin")
        Dim opened = IO.Path.Combine(bin, "opened")
        IO.Directory.CreateDirectory(bin)
        IO.File.Delete(opened)
        ' A shell script named xdg-open writes the arguments it gets to the opened file. Put first
        ' on PATH, it stands in for the desktop opener.
        IO.File.WriteAllText(IO.Path.Combine(bin, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$@"" > """ & opened & """" & vbLf)
        Process.Start("chmod", "+x """ & IO.Path.Combine(bin, "xdg-open") & """").WaitForExit()
        Environment.SetEnvironmentVariable("PATH", bin & ":" & Environment.GetEnvironmentVariable("PATH"))
        Expect(Of frmMainMenu)(Sub(f)
                                   ' ProcessCmdKey is protected; calling it with F1 acts like a
                                   ' press of that key.
                                   GetType(Form).GetMethod("ProcessCmdKey", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {New Message(), Keys.F1})
                                   f.Button3.PerformClick()
                               End Sub)
        Run()
        ' The opener may run after Run returns, so the file is checked up to 100 times, 100 ms
        ' apart, for ten seconds in all.
        For i = 1 To 100
            If IO.File.Exists(opened) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Dim readme = IO.Path.Combine(Folder, "Readme.htm")
        ' The program must pass the full path of Readme.htm in its folder.
        Assert.Equal(readme, IO.File.ReadAllText(opened).Trim())
        Assert.True(IO.File.Exists(readme))
    End Sub
End Class
