''' <summary>
''' Shows and edits the tutor's settings held in the shared wthSettings object. Load fills every
''' control from it, and SaveOptions writes every control back, copies the values into the first row
''' of CfgDS and writes that data set to Settings.xml. The voice and music Test buttons change
''' wthSettings before anything is saved. Load therefore keeps the starting settings in
''' SavedSettings and Closing restores them, while Done and Apply refresh SavedSettings when they
''' save. The colour and font swatches edit preview labels through ChangeColor and ChangeFont, and
''' SaveOptions reads fonts and colours back from those labels rather than from separate fields.
''' </summary>
Public Class SetupTutor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Created in Load and by the music Test button, and set to Nothing by the music Stop button;
    ''' Closing calls MidiPlayer.StopPlaying only while this is not Nothing.
    ''' </summary>
    Dim Player As MidiPlayer
    ''' <summary>
    ''' wthSettings as the dialog opened it, or as Done or Apply last saved it; closing puts it back,
    ''' so Cancel discards what the Test buttons changed.
    ''' </summary>
    Dim SavedSettings As Options

    ''' <summary>
    ''' Apply and Done run the same two steps, save then close. Closing then restores wthSettings
    ''' from SavedSettings, which SaveOptions has just set to the values it saved.
    ''' </summary>
    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        On Error Resume Next
        SaveOptions()
        Me.Close()
    End Sub

    Private Sub btnDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDone.Click
        On Error Resume Next
        SaveOptions()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Copies every control into wthSettings, then into row 0 of CfgDS, then writes Settings.xml
    ''' beside the program. On Error Resume Next skips any failing line and runs the rest; a failed
    ''' write is reported.
    ''' </summary>
    Public Sub SaveOptions()
        On Error Resume Next
        wthSettings.optionPlayMidi = chkPlayMusic.Checked
        ' This is a position in the order of voices on this machine, or -1 when nothing is
        ' selected. With speech disabled the list is empty, and the stored voice is kept.
        If Me.lstVoices.Items.Count > 0 Then wthSettings.optionVoice = Me.lstVoices.SelectedIndex
        wthSettings.optionVoiceRate = Me.trkVoiceStartSpeed.Value

        ' If none of the three quality buttons is checked, optionVoiceQuality keeps its previous
        ' value; otherwise poor, good and excellent give 0, 1 and 2, the same numbers that Load's
        ' Select Case reads back.
        If Me.opPoorQuality.Checked = True Then
            wthSettings.optionVoiceQuality = 0
        ElseIf Me.opGoodQuality.Checked = True Then
            wthSettings.optionVoiceQuality = 1
        ElseIf Me.opExcellentQuality.Checked = True Then
            wthSettings.optionVoiceQuality = 2
        End If

        ' TrackBar1 to TrackBar4 feed WPS, WaitTime, QuizSkill and MusicVolume, and Load sets the
        ' bars from the same fields, so moving a value to another control needs the matching
        ' change in both places.
        wthSettings.WPS = TrackBar1.Value
        wthSettings.WaitTime = TrackBar2.Value
        wthSettings.QuizSkill = TrackBar3.Value
        wthSettings.MusicVolume = TrackBar4.Value
        wthSettings.DrawImages = chkDrawImages.Checked
        wthSettings.NoSpeech = Me.chkNoSpeech.Checked
        wthSettings.NoDX = chkNoDX.Checked
        wthSettings.ShowTest = chkShowTest.Checked
        wthSettings.InfiniteRounds = chkInfiniteRounds.Checked
        wthSettings.NumberOfRounds = numRounds.Value
        wthSettings.BibleFilename = TextBox2.Text
        ' No control feeds these fields: old-word filtering is always saved as off, the resolution
        ' as default with index 0, and the window font as a fixed face at size 9.
        wthSettings.FilterOldWords = False
        ' Fonts and colours are read back from the preview labels that the swatch handlers edit,
        ' so whatever a label shows at save time is what gets stored. ToArgb packs each colour
        ' into one Integer, which Load turns back into a colour with Color.FromArgb.
        wthSettings.HighlightedVerseFontName = lblHighlightedVerseColor.Font.Name
        wthSettings.HighlightedVerseFontSize = lblHighlightedVerseColor.Font.Size
        wthSettings.HighlightedVerseFontStyle = lblHighlightedVerseColor.Font.Style
        wthSettings.HighlightedVerseForeColor = lblHighlightedVerseColor.ForeColor.ToArgb
        wthSettings.TutorRefFontForeColor = lblTutorRefFontColor.ForeColor.ToArgb
        wthSettings.TutorScriptureFontForeColor = lblTutorScriptureFontColor.ForeColor.ToArgb
        wthSettings.VerseListBackColor = lblVerseListWindowColor.BackColor.ToArgb
        wthSettings.VerseListForeColor = lblVerseListWindowColor.ForeColor.ToArgb
        wthSettings.VerseMarkerForeColor = lblVerseMarkerColor.ForeColor.ToArgb
        ' The window colours come from the current system colours, not from any swatch, so they
        ' follow the system theme at the moment of saving.
        wthSettings.WindowBackColor = SystemColors.Control.ToArgb
        wthSettings.WindowForeColor = SystemColors.ControlText.ToArgb
        wthSettings.ImagesDir = txtImgDir.Text
        wthSettings.MidiFolder = TextBox1.Text
        wthSettings.optionDefaultResolution = True
        wthSettings.optionCustomResolution = False
        wthSettings.ResolutionIndex = 0
        wthSettings.TutorRefFontName = lblTutorRefFontColor.Font.Name
        wthSettings.TutorRefFontSize = lblTutorRefFontColor.Font.Size
        wthSettings.TutorRefFontStyle = lblTutorRefFontColor.Font.Style
        wthSettings.TutorScriptureFontName = lblTutorScriptureFontColor.Font.Name
        wthSettings.TutorScriptureFontSize = lblTutorScriptureFontColor.Font.Size
        wthSettings.TutorScriptureFontStyle = lblTutorScriptureFontColor.Font.Style
        wthSettings.VerseListFontName = lblVerseListWindowColor.Font.Name
        wthSettings.VerseListFontSize = lblVerseListWindowColor.Font.Size
        wthSettings.VerseListFontStyle = lblVerseListWindowColor.Font.Style
        wthSettings.VerseMarkerFontName = lblVerseMarkerColor.Font.Name
        wthSettings.VerseMarkerFontSize = lblVerseMarkerColor.Font.Size
        wthSettings.VerseMarkerFontStyle = lblVerseMarkerColor.Font.Style
        wthSettings.WindowFontName = "MS Sans Serif"
        wthSettings.WindowFontSize = 9
        ' The background colour is read only from its swatch; the shadow swatch also tints both
        ' tutor preview labels, but only its own BackColor is stored here.
        wthSettings.BackgroundColor = picBackgroundColor.BackColor.ToArgb
        wthSettings.ShadowColor = picShadowColor.BackColor.ToArgb

        ' The Item indexes must match the column order of table 0 in CfgDS. The columns of items
        ' 22 and 23 are named VerseListBackColor and VerseListForColor, but hold the verse list's
        ' text colour and back colour.
        CfgDS.Tables(0).Rows(0).Item(0) = wthSettings.optionVoice
        CfgDS.Tables(0).Rows(0).Item(1) = wthSettings.optionVoiceRate
        CfgDS.Tables(0).Rows(0).Item(2) = wthSettings.optionVoiceQuality
        CfgDS.Tables(0).Rows(0).Item(3) = wthSettings.optionPlayMidi
        CfgDS.Tables(0).Rows(0).Item(4) = wthSettings.WPS
        CfgDS.Tables(0).Rows(0).Item(5) = wthSettings.WaitTime
        CfgDS.Tables(0).Rows(0).Item(6) = wthSettings.QuizSkill
        CfgDS.Tables(0).Rows(0).Item(7) = wthSettings.ShowTest
        CfgDS.Tables(0).Rows(0).Item(8) = wthSettings.MusicVolume
        CfgDS.Tables(0).Rows(0).Item(9) = wthSettings.DrawImages
        CfgDS.Tables(0).Rows(0).Item(10) = wthSettings.NoSpeech
        CfgDS.Tables(0).Rows(0).Item(11) = wthSettings.NoDX
        CfgDS.Tables(0).Rows(0).Item(12) = wthSettings.NumberOfRounds
        CfgDS.Tables(0).Rows(0).Item(13) = wthSettings.InfiniteRounds
        CfgDS.Tables(0).Rows(0).Item(14) = wthSettings.BibleFilename
        CfgDS.Tables(0).Rows(0).Item(15) = wthSettings.FilterOldWords
        CfgDS.Tables(0).Rows(0).Item(16) = wthSettings.HighlightedVerseFontName
        CfgDS.Tables(0).Rows(0).Item(17) = wthSettings.HighlightedVerseFontSize
        CfgDS.Tables(0).Rows(0).Item(18) = wthSettings.HighlightedVerseFontStyle
        CfgDS.Tables(0).Rows(0).Item(19) = wthSettings.HighlightedVerseForeColor
        CfgDS.Tables(0).Rows(0).Item(20) = wthSettings.TutorRefFontForeColor
        CfgDS.Tables(0).Rows(0).Item(21) = wthSettings.TutorScriptureFontForeColor
        CfgDS.Tables(0).Rows(0).Item(22) = wthSettings.VerseListForeColor
        CfgDS.Tables(0).Rows(0).Item(23) = wthSettings.VerseListBackColor
        CfgDS.Tables(0).Rows(0).Item(24) = wthSettings.VerseMarkerForeColor
        CfgDS.Tables(0).Rows(0).Item(25) = wthSettings.WindowBackColor
        CfgDS.Tables(0).Rows(0).Item(26) = wthSettings.WindowForeColor
        CfgDS.Tables(0).Rows(0).Item(27) = wthSettings.ImagesDir
        CfgDS.Tables(0).Rows(0).Item(28) = wthSettings.MidiFolder
        CfgDS.Tables(0).Rows(0).Item(29) = wthSettings.optionDefaultResolution
        CfgDS.Tables(0).Rows(0).Item(30) = wthSettings.optionCustomResolution
        CfgDS.Tables(0).Rows(0).Item(31) = wthSettings.ResolutionIndex
        CfgDS.Tables(0).Rows(0).Item(32) = wthSettings.TutorRefFontName
        CfgDS.Tables(0).Rows(0).Item(33) = wthSettings.TutorRefFontSize
        CfgDS.Tables(0).Rows(0).Item(34) = wthSettings.TutorRefFontStyle
        CfgDS.Tables(0).Rows(0).Item(35) = wthSettings.TutorScriptureFontName
        CfgDS.Tables(0).Rows(0).Item(36) = wthSettings.TutorScriptureFontSize
        CfgDS.Tables(0).Rows(0).Item(37) = wthSettings.TutorScriptureFontStyle
        CfgDS.Tables(0).Rows(0).Item(38) = wthSettings.VerseListFontName
        CfgDS.Tables(0).Rows(0).Item(39) = wthSettings.VerseListFontSize
        CfgDS.Tables(0).Rows(0).Item(40) = wthSettings.VerseListFontStyle
        CfgDS.Tables(0).Rows(0).Item(41) = wthSettings.VerseMarkerFontName
        CfgDS.Tables(0).Rows(0).Item(42) = wthSettings.VerseMarkerFontSize
        CfgDS.Tables(0).Rows(0).Item(43) = wthSettings.VerseMarkerFontStyle
        CfgDS.Tables(0).Rows(0).Item(44) = wthSettings.WindowFontName
        CfgDS.Tables(0).Rows(0).Item(45) = wthSettings.WindowFontSize
        CfgDS.Tables(0).Rows(0).Item(46) = wthSettings.BackgroundColor
        CfgDS.Tables(0).Rows(0).Item(47) = wthSettings.ShadowColor

        ' Err is cleared first so that an error left by a skipped line above is not reported as a
        ' failed write.
        Err.Clear()
        CfgDS.WriteXml(Application.StartupPath & "\Settings.xml")
        If Err.Number <> 0 Then MsgBox("Your settings could not be saved:" & vbCrLf & Err.Description, MsgBoxStyle.Critical)
        ' This is set after the write attempt whether or not it succeeded, so the coming close
        ' keeps the values just saved in memory even when the file could not be written.
        SavedSettings = wthSettings
    End Sub
    Private Sub SetupTutor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' Taken before any control is read, so that Closing can put back the settings as they were
        ' when the dialog opened.
        SavedSettings = wthSettings

        Dim voice As SpeechLib.ISpeechObjectToken
        Dim SpVoice As New SpeechLib.SpVoice
        Dim voices As SpeechLib.ISpeechObjectTokens

        Me.lstVoices.Items.Clear()
        ' When speech is off no voices are listed. A stored voice index of 0 or more then fails at
        ' the SelectedIndex line and is skipped, and SaveOptions keeps the stored voice because
        ' the list is empty.
        If Not wthSettings.NoSpeech = True Then
            voices = SpVoice.GetVoices
            For Each voice In voices
                ' Voices are added in the order GetVoices returns them, which is the order that
                ' optionVoice counts in.
                Me.lstVoices.Items.Add(voice.GetDescription(0))
            Next
            SpVoice = Nothing
            voice = Nothing
        End If

        chkInfiniteRounds.Checked = wthSettings.InfiniteRounds
        ' A stored count below 1 is raised to 1 in wthSettings itself before it reaches numRounds,
        ' so a stored 0 or -3 both show, and later save, as 1.
        If wthSettings.NumberOfRounds < 1 Then
            wthSettings.NumberOfRounds = 1
        End If
        numRounds.Value = wthSettings.NumberOfRounds
        Me.chkPlayMusic.Checked = wthSettings.optionPlayMidi
        Me.lstVoices.SelectedIndex = wthSettings.optionVoice
        ' A value outside 0 to 2 matches no case and leaves the radio buttons as the designer set
        ' them.
        Select Case wthSettings.optionVoiceQuality
            Case 0
                Me.opPoorQuality.Checked = True
            Case 1
                Me.opGoodQuality.Checked = True
            Case 2
                Me.opExcellentQuality.Checked = True
        End Select

        ' A TrackBar throws when given a value outside its Minimum to Maximum range; On Error
        ' Resume Next then skips that line, and the bar keeps its designer value.
        Me.trkVoiceStartSpeed.Value = wthSettings.optionVoiceRate
        TrackBar1.Value = wthSettings.WPS
        TrackBar2.Value = wthSettings.WaitTime
        TrackBar3.Value = wthSettings.QuizSkill
        TrackBar4.Value = wthSettings.MusicVolume
        ' When these assignments change a box, its CheckedChanged handler runs and enables or
        ' disables the matching tab, so the tabs agree with the loaded settings.
        Me.chkNoSpeech.Checked = wthSettings.NoSpeech
        chkDrawImages.Checked = wthSettings.DrawImages
        chkNoDX.Checked = wthSettings.NoDX
        chkShowTest.Checked = wthSettings.ShowTest
        ' Made on every opening, so Closing calls StopPlaying even if the music Test button was
        ' never pressed.
        Player = New MidiPlayer
        TextBox2.Text = wthSettings.BibleFilename
        txtImgDir.Text = wthSettings.ImagesDir
        Me.TextBox1.Text = wthSettings.MidiFolder
        lblHighlightedVerseColor.Font = New Font(wthSettings.HighlightedVerseFontName, wthSettings.HighlightedVerseFontSize, wthSettings.HighlightedVerseFontStyle)
        ' The highlighted verse and verse marker previews take the verse list back colour so they
        ' look as they would in that list; the verse list back swatch later keeps all three in
        ' step.
        lblHighlightedVerseColor.BackColor = Color.FromArgb(wthSettings.VerseListBackColor)
        lblHighlightedVerseColor.ForeColor = Color.FromArgb(wthSettings.HighlightedVerseForeColor)
        PictureBox8.BackColor = Color.FromArgb(wthSettings.HighlightedVerseForeColor)

        lblVerseMarkerColor.Font = New Font(wthSettings.VerseMarkerFontName, wthSettings.VerseMarkerFontSize, wthSettings.VerseMarkerFontStyle)
        lblVerseMarkerColor.BackColor = Color.FromArgb(wthSettings.VerseListBackColor)
        lblVerseMarkerColor.ForeColor = Color.FromArgb(wthSettings.VerseMarkerForeColor)
        PictureBox11.BackColor = Color.FromArgb(wthSettings.VerseMarkerForeColor)

        lblVerseListWindowColor.Font = New Font(wthSettings.VerseListFontName, wthSettings.VerseListFontSize, wthSettings.VerseListFontStyle)
        lblVerseListWindowColor.ForeColor = Color.FromArgb(wthSettings.VerseListForeColor)
        lblVerseListWindowColor.BackColor = Color.FromArgb(wthSettings.VerseListBackColor)
        PictureBox6.BackColor = Color.FromArgb(wthSettings.VerseListBackColor)
        PictureBox5.BackColor = Color.FromArgb(wthSettings.VerseListForeColor)

        lblTutorRefFontColor.Font = New Font(wthSettings.TutorRefFontName, wthSettings.TutorRefFontSize, wthSettings.TutorRefFontStyle)
        ' The two tutor previews start on black, not on the stored shadow colour; only picking a
        ' shadow colour changes their back colour while the dialog is open.
        lblTutorRefFontColor.BackColor = Color.Black
        lblTutorRefFontColor.ForeColor = Color.FromArgb(wthSettings.TutorRefFontForeColor)
        PictureBox14.BackColor = Color.FromArgb(wthSettings.TutorRefFontForeColor)

        lblTutorScriptureFontColor.Font = New Font(wthSettings.TutorScriptureFontName, wthSettings.TutorScriptureFontSize, wthSettings.TutorScriptureFontStyle)
        lblTutorScriptureFontColor.BackColor = Color.Black
        lblTutorScriptureFontColor.ForeColor = Color.FromArgb(wthSettings.TutorScriptureFontForeColor)
        PictureBox17.BackColor = Color.FromArgb(wthSettings.TutorScriptureFontForeColor)

        picBackgroundColor.BackColor = Color.FromArgb(wthSettings.BackgroundColor)
        picShadowColor.BackColor = Color.FromArgb(wthSettings.ShadowColor)
    End Sub

    Private Sub chkTips_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
    End Sub

    ''' <summary>
    ''' Only the file is removed; the settings in memory are unchanged. File.Delete does not throw
    ''' for a missing file. Other errors are shown instead of the restart message. This button's
    ''' DialogResult is Cancel, so a dialog shown with ShowDialog also closes.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            System.IO.File.Delete(Application.StartupPath & "\Settings.xml")
            MsgBox("You will have to restart Word to Heart to restore the default settings.", MsgBoxStyle.OKOnly + MsgBoxStyle.Information)
        Catch ex As Exception
            MsgBox("The settings file could not be deleted:" & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        OpenWithDesktop("http://download.microsoft.com/download/speechSDK/SDK/5.1/WXP/EN-US/speechsdk51.exe")
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        OpenWithDesktop("http://download.microsoft.com/download/speechSDK/SDK/5.1/WXP/EN-US/speechsdk51.exe")
    End Sub

    ''' <summary>
    ''' Test and Stop share this button, and its caption alone decides which branch runs.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error Resume Next
        ' These change wthSettings at once without writing Settings.xml; closing the dialog without
        ' Done or Apply puts them back.
        If Me.lstVoices.Items.Count > 0 Then wthSettings.optionVoice = Me.lstVoices.SelectedIndex
        wthSettings.optionVoiceRate = Me.trkVoiceStartSpeed.Value
        If Me.opPoorQuality.Checked = True Then
            wthSettings.optionVoiceQuality = 0
        ElseIf Me.opGoodQuality.Checked = True Then
            wthSettings.optionVoiceQuality = 1
        ElseIf Me.opExcellentQuality.Checked = True Then
            wthSettings.optionVoiceQuality = 2
        End If
        ' Test speaks a fixed verse with the settings written just above and changes the caption
        ' to Stop; Stop calls VoiceSpeakNULL and sets the caption back to Test.
        If Button1.Text = "Test" Then
            Button1.Text = "Stop"
            VoiceSpeak("John 3, 16. For God so loved the world, that he gave his only begotten Son, that whosoever believeth in him should not perish, but have everlasting life.")
        Else
            Button1.Text = "Test"
            VoiceSpeakNULL()
        End If
    End Sub

    Private Sub SetupTutor_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        On Error Resume Next
        ' Runs on every close, including after Done and Apply, where SavedSettings already holds
        ' the saved values, so only unsaved test changes are undone.
        wthSettings = SavedSettings
        VoiceSpeakNULL()
        ' After the music Stop button has set Player to Nothing, StopPlaying is not called again
        ' here.
        If Not Player Is Nothing Then
            MidiPlayer.StopPlaying(Me)
            Player = Nothing

        End If
    End Sub

    ''' <summary>
    ''' Stops the current music first, then makes a new Player so that Closing knows to stop it,
    ''' stores the volume, and plays a random file from a freshly loaded list.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error Resume Next
        MidiPlayer.StopPlaying(Me)
        Player = Nothing
        Player = New MidiPlayer
        ' Written to wthSettings before playing. Like the test voice settings, it is put back when
        ' the dialog closes without Done or Apply.
        wthSettings.MusicVolume = TrackBar4.Value
        ' MidiFolder is not copied from TextBox1 here, so a newly browsed folder reaches
        ' wthSettings only when the dialog saves.
        MidiPlayer.LoadMidiList()
        MidiPlayer.PlayRandomMidi(Me)

    End Sub

    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        OpenWithDesktop("mailto:support@mail.example?Subject=""Re: Word to Heart""")
    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
    End Sub

    ''' <summary>
    ''' Picks a .bible file, starting in the program folder; Cancel leaves TextBox2 unchanged, and
    ''' the path reaches wthSettings only on save.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        On Error Resume Next
        Dim opf As New OpenFileDialog
        With opf
            .Filter = "Bibles *.bible|*.bible"
            .InitialDirectory = Application.StartupPath
            If (.ShowDialog() = DialogResult.OK) Then
                TextBox2.Text = .FileName
            End If
        End With
    End Sub

    ''' <summary>
    ''' Fills TextBox1, which SaveOptions stores as MidiFolder; the browser opens at the program
    ''' folder, not at the current value.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error Resume Next
        Dim fbd As New FolderBrowserDialog
        With fbd
            .SelectedPath = Application.StartupPath
            If (.ShowDialog() = DialogResult.OK) Then
                TextBox1.Text = .SelectedPath
            End If
        End With
    End Sub

    ''' <summary>
    ''' Ticking the box disables the whole of TabPage1, so no voice can be chosen or tested while it
    ''' is ticked.
    ''' </summary>
    Private Sub chkNoSpeech_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNoSpeech.CheckedChanged
        TabPage1.Enabled = Not chkNoSpeech.Checked
    End Sub

    ''' <summary>
    ''' Same pattern for chkNoDX and TabPage2.
    ''' </summary>
    Private Sub chkNoDX_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNoDX.CheckedChanged
        TabPage2.Enabled = Not chkNoDX.Checked
    End Sub

    'The lbl is the label that shows the color, the pic is the picture box next to the label that shows the color as well, and forecolor is true is the label's forecolor should change
    Public Function ChangeColor(ByVal lbl As Label, ByVal pic As PictureBox, ByVal forecolor As Boolean) As Color
        On Error Resume Next
        Dim cd As New ColorDialog
        With cd
            ' The dialog opens on the swatch colour, which Load and earlier picks keep equal to
            ' the label colour.
            .Color = pic.BackColor
            .AllowFullOpen = True
            .AnyColor = True
            .FullOpen = True
            If (.ShowDialog() = DialogResult.OK) Then
                pic.BackColor = cd.Color
                If forecolor Then
                    lbl.ForeColor = cd.Color
                Else
                    lbl.BackColor = cd.Color
                End If
                Return cd.Color
            End If
        End With
        ' Example: cancelling from PictureBox6 returns lblVerseListWindowColor.BackColor, which
        ' PictureBox6_Click then copies, unchanged, onto the marker and highlighted labels.
        If forecolor Then
            Return lbl.ForeColor
        Else
            Return lbl.BackColor
        End If
    End Function

    ''' <summary>
    ''' Returns the picked font on OK, or the label's existing font on Cancel. The colour option is
    ''' hidden because colours are set through the separate swatches.
    ''' </summary>
    Public Function ChangeFont(ByVal lbl As Label) As Font
        On Error Resume Next
        Dim fd As New FontDialog
        With fd
            .Font = lbl.Font
            .ShowColor = False
            .ShowApply = False
            .ShowEffects = True
            If (.ShowDialog() = DialogResult.OK) Then
                lbl.Font = fd.Font
                Return fd.Font
            End If
        End With
        Return lbl.Font
    End Function

    ''' <summary>
    ''' Each of these handlers edits one preview label: PictureBox14 and PictureBox17 set the tutor
    ''' reference and scripture text colours, and PictureBox13 and PictureBox16 set their fonts.
    ''' </summary>
    Private Sub PictureBox14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox14.Click
        ChangeColor(lblTutorRefFontColor, PictureBox14, True)
    End Sub

    Private Sub PictureBox17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox17.Click
        ChangeColor(lblTutorScriptureFontColor, PictureBox17, True)
    End Sub

    Private Sub PictureBox13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        ChangeFont(lblTutorRefFontColor)
    End Sub

    Private Sub PictureBox16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox16.Click
        ChangeFont(lblTutorScriptureFontColor)
    End Sub

    ''' <summary>
    ''' The verse list back colour is shared, so the result, whether picked or unchanged, is copied
    ''' to the marker and highlighted previews. SaveOptions stores it once, from
    ''' lblVerseListWindowColor.
    ''' </summary>
    Private Sub PictureBox6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        On Error Resume Next
        Dim clr As Color = ChangeColor(lblVerseListWindowColor, PictureBox6, False)
        lblVerseMarkerColor.BackColor = clr
        lblHighlightedVerseColor.BackColor = clr
    End Sub

    Private Sub PictureBox5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        ChangeColor(lblVerseListWindowColor, PictureBox5, True)
    End Sub

    Private Sub PictureBox11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        ChangeColor(lblVerseMarkerColor, PictureBox11, True)
    End Sub

    Private Sub PictureBox8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        ChangeColor(lblHighlightedVerseColor, PictureBox8, True)
    End Sub

    ''' <summary>
    ''' Only the face name spreads to the other two previews; each keeps its own size and style.
    ''' Example: picking Arial 14 Bold here turns a marker label at 10 Regular into Arial 10
    ''' Regular.
    ''' </summary>
    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        On Error Resume Next
        Dim fnt As Font = ChangeFont(lblVerseListWindowColor)
        lblVerseMarkerColor.Font = New Font(fnt.Name, lblVerseMarkerColor.Font.Size, lblVerseMarkerColor.Font.Style)
        lblHighlightedVerseColor.Font = New Font(fnt.Name, lblHighlightedVerseColor.Font.Size, lblHighlightedVerseColor.Font.Style)
    End Sub

    ''' <summary>
    ''' These picks change the marker or highlighted font completely, including its face, which a
    ''' later verse list font pick overwrites again.
    ''' </summary>
    Private Sub PictureBox10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        ChangeFont(lblVerseMarkerColor)

    End Sub

    Private Sub PictureBox7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        ChangeFont(lblHighlightedVerseColor)

    End Sub

    ''' <summary>
    ''' Both of these link handlers pass a fixed web page to OpenWithDesktop.
    ''' </summary>
    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        OpenWithDesktop("http://www.microsoft.com/directx")
    End Sub

    Private Sub LinkLabel4_LinkClicked_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        OpenWithDesktop("http://bibles.example/bibles.html")
    End Sub

    ''' <summary>
    ''' The shadow colour is shown as the back colour of both tutor previews and of its swatch; only
    ''' the swatch is read back when saving.
    ''' </summary>
    Private Sub picShadowColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picShadowColor.Click
        On Error Resume Next
        Dim cd As New ColorDialog
        With cd
            .Color = picShadowColor.BackColor
            If (.ShowDialog() = DialogResult.OK) Then
                lblTutorRefFontColor.BackColor = cd.Color
                lblTutorScriptureFontColor.BackColor = cd.Color
                picShadowColor.BackColor = cd.Color
            End If
        End With
    End Sub

    ''' <summary>
    ''' Only the swatch changes, because no preview label uses the background colour.
    ''' </summary>
    Private Sub picBackgroundColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picBackgroundColor.Click
        On Error Resume Next
        Dim cd As New ColorDialog
        With cd
            .Color = picBackgroundColor.BackColor
            If (.ShowDialog() = DialogResult.OK) Then
                picBackgroundColor.BackColor = cd.Color
            End If
        End With
    End Sub

    ''' <summary>
    ''' Stops the music and clears Player, so Closing skips its own StopPlaying; the next Test press
    ''' makes a new Player.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        On Error Resume Next
        MidiPlayer.StopPlaying(Me)
        Player = Nothing
    End Sub

    ''' <summary>
    ''' Fills txtImgDir, which SaveOptions stores as ImagesDir; it opens at the program folder like
    ''' the other folder pickers.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        On Error Resume Next
        Dim fbd As New FolderBrowserDialog
        With fbd
            .SelectedPath = Application.StartupPath
            If (.ShowDialog() = DialogResult.OK) Then
                txtImgDir.Text = .SelectedPath
            End If
        End With
    End Sub

    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Nothing happens on selection; the chosen voice is read only when Test is pressed or when the
    ''' dialog saves.
    ''' </summary>
    Private Sub lstVoices_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstVoices.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Opens Readme.htm from the program folder; any error from opening it is skipped without a
    ''' message.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        On Error Resume Next
        OpenWithDesktop(Application.StartupPath + "\Readme.htm")
    End Sub

End Class
