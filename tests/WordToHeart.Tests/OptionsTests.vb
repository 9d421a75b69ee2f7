Public Class OptionsTests
    <Fact>
    Public Sub TestsVoiceAndMusicSavesSettingsAndRestoresDefaults()
        If RanApart(Me) Then Return
        Dim voices As String = Nothing, saved As New DataSet
        Expect(Of frmMainMenu)(Sub(f)
                                   wthSettings.NoSpeech = False
                                   wthSettings.NoDX = False
                                   wthSettings.optionPlayMidi = True
                                   f.MenuItem7.PerformClick()
                               End Sub)
        Expect(Of SetupTutor)(Sub(f)
                                  voices = String.Join(", ", f.lstVoices.Items.Cast(Of String)())
                                  f.Button1.PerformClick()
                                  f.TabControl1.SelectedTab = f.TabPage2
                                  f.Button3.PerformClick()
                                  f.Button5.PerformClick()
                                  f.TrackBar1.Value = 4
                                  f.btnDone.PerformClick()
                              End Sub)
        Expect(Of frmMainMenu)(Sub(f)
                                   saved.ReadXml(IO.Path.Combine(Folder, "Settings.xml"))
                                   f.MenuItem7.PerformClick()
                               End Sub)
        Expect(Of SetupTutor)(Sub(f) f.Button2.PerformClick())
        Answer("OK")
        Expect(Of frmMainMenu)(Sub(f) f.Button3.PerformClick())
        Run()
        Assert.Equal("Stand-in Voice", voices)
        Assert.Contains("speak: John 3, 16  For God so loved the world", Output.ToString())
        Assert.Matches("music: .*Ambient Music.*blank\.mid", Output.ToString())
        Assert.Equal("4", saved.Tables(0).Rows(0)("WordsPerSecond"))
        Assert.Equal(4, wthSettings.WPS)
        Assert.False(IO.File.Exists(IO.Path.Combine(Folder, "Settings.xml")))
    End Sub

    <Fact>
    Public Sub HelpLooksForReadmeBesideTheProgram()
        If RanApart(Me) Then Return
        Expect(Of frmMainMenu)(Sub(f)
                                   f.MenuItem11.PerformClick()
                                   f.Button7.PerformClick()
                                   f.Button3.PerformClick()
                               End Sub)
        Run()
        Assert.Contains("<h2>Bible explorer</h2>", IO.File.ReadAllText(Application.StartupPath & "\Readme.htm"))
    End Sub
End Class
