''' <summary>
''' Starts the program and holds the state the rest of it shares through public module fields: the
''' configuration DataSet, the Bible reader, the current verse list, the settings structure and the
''' viewport form. On a first run, main writes a default settings XML file. It then loads the
''' settings, opens the Bible, creates an empty verse list, sets up speech and shows the main menu
''' modally, while a splash form's progress bar tracks these steps. The order matters, because the
''' verse list view reads both CBible and wthSettings. Pause and TickTimer give a wait that keeps
''' the message loop running, OpenWithDesktop hands a target to the desktop, and CheckSpeech tests
''' for installed voices.
''' </summary>
Module [Global]

    'Public Variables
    Public CfgDS As DataSet
    ''' <summary>
    ''' Opened by main once settings are loaded; VerseList reads book names, references and verse
    ''' text through it.
    ''' </summary>
    Public CBible As BibleReader
    ''' <summary>
    ''' The verse list shown in the main menu; UpdateVerseListView displays only its group 0.
    ''' </summary>
    Public CVLst As VerseList
    ''' <summary>
    ''' Read by main for BibleFilename and by VerseList for the verse list font and the verse marker
    ''' colour.
    ''' </summary>
    Public wthSettings As Options
    Public Viewport As frmViewport
    Public TTSSpeed As Integer = 60

    'Public Structures
    Public Structure Options
        Public ShadowColor As Integer
        Public BackgroundColor As Integer
        Public ImagesDir, BibleFilename As String
        Public FilterOldWords As Boolean
        Public ResolutionIndex As Integer
        Public optionCustomResolution, optionDefaultResolution As Boolean
        Public MidiFolder As String
        Public WindowBackColor, WindowForeColor As Integer
        Public WindowFontName As String
        Public WindowFontSize As Integer
        Public WindowFontStyle As FontStyle
        Public VerseListForeColor, VerseListBackColor As Integer
        Public VerseListFontName As String
        Public VerseListFontSize As Integer
        Public VerseListFontStyle As FontStyle
        Public VerseMarkerForeColor As Integer
        Public VerseMarkerFontName As String
        Public VerseMarkerFontSize As Integer
        Public VerseMarkerFontStyle As FontStyle
        Public HighlightedVerseForeColor As Integer
        Public HighlightedVerseFontName As String
        Public HighlightedVerseFontSize As Integer
        Public HighlightedVerseFontStyle As FontStyle
        Public TutorRefFontForeColor As Integer
        Public TutorRefFontName As String
        Public TutorRefFontSize As Integer
        Public TutorRefFontStyle As FontStyle
        Public TutorScriptureFontForeColor As Integer
        Public TutorScriptureFontName As String
        Public TutorScriptureFontSize As Integer
        Public TutorScriptureFontStyle As FontStyle
        Public optionVoice, optionVoiceRate As Integer
        Public optionPlayMidi As Boolean
        Public optionVoiceQuality As Integer
        Public WPS, MusicVolume, WaitTime, QuizSkill As Integer
        Public DrawImages, NoSpeech, NoDX, ShowTest As Boolean
        Public NumberOfRounds As Integer
        Public InfiniteRounds As Boolean
    End Structure

    ''' <summary>
    ''' Windows Forms and the COM speech objects created during startup need a single-threaded
    ''' apartment.
    ''' </summary>
    <STAThread()>
    Public Function main() As Integer
        Try
            Dim bibleLocation As String
            Dim newUser As Boolean = False
            Dim splash As New frmSplash
            splash.ProgressBar1.Visible = True
            ' Five steps in all; main moves the bar to 2, 3, 4 and 5 as settings, Bible, history
            ' file and verse list view are done.
            splash.ProgressBar1.Maximum = 5
            splash.Show()
            ' The short sleep and DoEvents let the splash paint before the slower work below
            ' blocks the thread.
            System.Threading.Thread.Sleep(1)
            Application.DoEvents()

            'Initial setup
            CfgDS = New DataSet("WordToHeart")

            ' Runs only when no settings file sits beside the executable, which main treats as a
            ' first run.
            If IO.File.Exists(Application.StartupPath & "\Settings.xml") = False Then
                'Determine screen resolution
                Dim r As Rectangle = Screen.PrimaryScreen.WorkingArea
                Dim screenwidth, screenHeight As Integer
                screenwidth = r.Right
                screenHeight = r.Bottom
                Dim resIndex As Integer
                If screenwidth <= 640 And screenHeight <= 480 Then resIndex = 0
                If screenwidth < 1024 And screenHeight < 768 And screenwidth > 640 And screenHeight > 480 Then resIndex = 1
                If screenwidth >= 1024 And screenHeight >= 768 Then resIndex = 2
                ' newUser makes main show the welcome message and the setup dialog once the splash
                ' is gone.
                newUser = True
                Dim writingMessage As New frmMsg
                writingMessage.Label1.Text = "Writing new settings file..."
                writingMessage.Show()
                Application.DoEvents()
                Dim optionVoice As Integer = 0
                Dim optionVoiceRate As Integer = -3
                Dim optionVoiceQuality As Integer = 2
                ' Boolean settings are stored as integers, -1 for true and 0 for false, matching
                ' what CInt gives for True and False.
                Dim optionPlayMidi As Integer = -1
                Dim WordsPerSecond As Integer = 2
                Dim WaitTime As Integer = 1
                Dim QuizSkill As Integer = 3
                Dim ShowTest As Integer = -1
                Dim MusicVolume As Integer = 0
                Dim BiggerFonts As Integer = -1
                ' CheckSpeech returns True when speech is unavailable, so CInt turns that into -1
                ' and a working voice into 0.
                Dim NoSpeech As Integer = CInt(CheckSpeech())
                If NoSpeech <> 0 Then MsgBox("Microsoft Speech was not found on your computer." & ControlChars.NewLine & "You will not be able to use the listening excercises because of this.", MsgBoxStyle.Information)
                Dim NoDX As Integer = 0
                Dim NumberOfRounds As Integer = 1
                Dim InfiniteRounds As Integer = 0
                Dim BibleFilename As String = "kjv.bible"
                Dim FilterOldWords As Integer = 0
                Dim HighlightedVerseFontName As String = splash.Font.Name
                Dim HighlightedVerseFontSize As Integer = 10
                Dim HighlightedVerseFontStyle As Integer = 0
                Dim BackgroundColor As Integer = Color.Black.ToArgb
                Dim ShadowColor As Integer = Color.Black.ToArgb
                Dim HighlightedVerseForeColor As Integer = Color.Black.ToArgb
                Dim TutorRefFontForeColor As Integer = Color.White.ToArgb
                Dim TutorScriptureFontForeColor As Integer = Color.White.ToArgb
                Dim VerseListForeColor As Integer = Color.Black.ToArgb
                Dim VerseListBackColor As Integer = Color.White.ToArgb
                Dim VerseMarkerForeColor As Integer = Color.DarkBlue.ToArgb
                Dim WindowBackColor As Integer = SystemColors.Control.ToArgb
                Dim WindowForeColor As Integer = SystemColors.ControlText.ToArgb
                ' Both folder values are stored with a leading and trailing backslash.
                Dim ImagesDir As String = "\Backdrops\"
                Dim MidiFolder As String = "\Ambient Music\"
                Dim optionDefaultResolution As Integer = 1
                Dim optionCustomResolution As Integer = 0
                Dim ResolutionIndex As Integer = 1
                Dim TutorRefFontName As String = splash.Font.Name
                Dim TutorRefFontSize As Integer
                Dim TutorScriptureFontSize As Integer
                ' Tutor font sizes follow the screen size: 26 and 28 for resIndex 2, 26 and 26 for
                ' 1, 24 and 24 for 0.
                If resIndex = 2 Then
                    TutorRefFontSize = 26
                    TutorScriptureFontSize = 28
                ElseIf resIndex = 1 Then
                    TutorRefFontSize = 26
                    TutorScriptureFontSize = 26
                ElseIf resIndex = 0 Then
                    TutorRefFontSize = 24
                    TutorScriptureFontSize = 24
                End If
                Dim TutorRefFontStyle As Integer = 0
                Dim TutorScriptureFontName As String = splash.Font.Name
                Dim TutorScriptureFontStyle As Integer = 0
                Dim VerseListFontName As String = splash.Font.Name
                Dim VerseListFontSize As Integer = 10
                Dim VerseListFontStyle As Integer = 0
                Dim VerseMarkerFontName As String = splash.Font.Name
                Dim VerseMarkerFontSize As Integer = 8
                Dim VerseMarkerFontStyle As Integer = 2
                Dim WindowFontName As String = splash.Font.Name
                Dim WindowFontSize As Integer = 9
                ' Rows.Add fills columns by position, so these 48 values must stay in the same
                ' order as the 48 columns added below; inserting a setting means adding it at the
                ' same place in both lists.
                Dim d() As Object = New Object() {optionVoice, optionVoiceRate, optionVoiceQuality, optionPlayMidi, WordsPerSecond, WaitTime, QuizSkill, ShowTest, MusicVolume, BiggerFonts, NoSpeech, NoDX, NumberOfRounds, InfiniteRounds, BibleFilename, FilterOldWords, HighlightedVerseFontName, HighlightedVerseFontSize, HighlightedVerseFontStyle, HighlightedVerseForeColor, TutorRefFontForeColor, TutorScriptureFontForeColor, VerseListForeColor, VerseListBackColor, VerseMarkerForeColor, WindowBackColor, WindowForeColor, ImagesDir, MidiFolder, optionDefaultResolution, optionCustomResolution, ResolutionIndex, TutorRefFontName, TutorRefFontSize, TutorRefFontStyle, TutorScriptureFontName, TutorScriptureFontSize, TutorScriptureFontStyle, VerseListFontName, VerseListFontSize, VerseListFontStyle, VerseMarkerFontName, VerseMarkerFontSize, VerseMarkerFontStyle, WindowFontName, WindowFontSize, BackgroundColor, ShadowColor}
                CfgDS.Tables.Add("Configuration_Settings")
                ' Columns added with only a name are string columns; these names are what appear
                ' in the written XML.
                CfgDS.Tables(0).Columns.Add("Voice") '1
                CfgDS.Tables(0).Columns.Add("VoiceRate")
                CfgDS.Tables(0).Columns.Add("VoiceQuality")
                CfgDS.Tables(0).Columns.Add("PlayMusic")
                CfgDS.Tables(0).Columns.Add("WordsPerSecond")
                CfgDS.Tables(0).Columns.Add("PauseTime")
                CfgDS.Tables(0).Columns.Add("QuizSkillLevel")
                CfgDS.Tables(0).Columns.Add("ShowQuiz")
                CfgDS.Tables(0).Columns.Add("MusicVolume")
                CfgDS.Tables(0).Columns.Add("BiggerFonts") '10
                CfgDS.Tables(0).Columns.Add("DisableSpeech")
                CfgDS.Tables(0).Columns.Add("DisableDirectX")
                CfgDS.Tables(0).Columns.Add("NumberOfRounds")
                CfgDS.Tables(0).Columns.Add("InfiniteRounds")
                CfgDS.Tables(0).Columns.Add("BibleFilename")
                CfgDS.Tables(0).Columns.Add("FitlerOldWords") '16
                CfgDS.Tables(0).Columns.Add("HighlightedVerseFontName")
                CfgDS.Tables(0).Columns.Add("HighlightedVerseFontSize")
                CfgDS.Tables(0).Columns.Add("HighlightedVerseFontStyle")
                CfgDS.Tables(0).Columns.Add("HighlightedVerseForeColor")
                CfgDS.Tables(0).Columns.Add("TutorRefFontForeColor")
                CfgDS.Tables(0).Columns.Add("TutorScriptureFontForeColor")
                ' The column VerseListBackColor holds the verse list's text colour and VerseListForColor
                ' its back colour.
                CfgDS.Tables(0).Columns.Add("VerseListBackColor")
                CfgDS.Tables(0).Columns.Add("VerseListForColor")
                CfgDS.Tables(0).Columns.Add("VerseMarkerForeColor")
                CfgDS.Tables(0).Columns.Add("WindowBackColor") '26
                CfgDS.Tables(0).Columns.Add("WindowForeColor")
                CfgDS.Tables(0).Columns.Add("ImagesDir")
                CfgDS.Tables(0).Columns.Add("MidiFolder")
                CfgDS.Tables(0).Columns.Add("opntionDefaultResolution")
                CfgDS.Tables(0).Columns.Add("optionCustomResolution")
                CfgDS.Tables(0).Columns.Add("ResolutionIndex")
                CfgDS.Tables(0).Columns.Add("TutorRefFontName")
                CfgDS.Tables(0).Columns.Add("TutorRefFontSize")
                CfgDS.Tables(0).Columns.Add("TutorRefFontStyle")
                CfgDS.Tables(0).Columns.Add("TutorScriptureFontName")
                CfgDS.Tables(0).Columns.Add("TutorScriptureFontSize")
                CfgDS.Tables(0).Columns.Add("TutorScriptureFontStyle") '38
                CfgDS.Tables(0).Columns.Add("VerseListFontName")
                CfgDS.Tables(0).Columns.Add("VerseListFontSize")
                CfgDS.Tables(0).Columns.Add("VerseListFontStyle")
                CfgDS.Tables(0).Columns.Add("VerseMarkerFontName")
                CfgDS.Tables(0).Columns.Add("VerseMarkerFontSize")
                CfgDS.Tables(0).Columns.Add("VerseMarkerFontStyle")
                CfgDS.Tables(0).Columns.Add("WindowFontName")
                CfgDS.Tables(0).Columns.Add("WindowFontSize")
                CfgDS.Tables(0).Columns.Add("BackgroundColor")
                CfgDS.Tables(0).Columns.Add("ShadowColor")
                CfgDS.Tables(0).Rows.Add(d)
                ' The file is written before LoadXmlSettings runs, so a first run loads the
                ' defaults just written.
                CfgDS.WriteXml(Application.StartupPath & "\Settings.xml")
                writingMessage.Dispose()
            End If


            ' wthSettings.BibleFilename is read on the lines after this call, so it has to come
            ' first.
            XmlSettings.LoadXmlSettings()
            splash.ProgressBar1.Value = 2
            bibleLocation = "kjv\kjv"
            ' BibleFilename is checked as given, so a relative path is resolved against the
            ' current directory, and handed on without its extension, which BibleReader adds. If
            ' the file does not exist, the relative path "kjv\kjv" is used instead.
            If IO.File.Exists(wthSettings.BibleFilename) = True Then bibleLocation = IO.Path.ChangeExtension(wthSettings.BibleFilename, Nothing)
            CBible = New BibleReader(bibleLocation)
            splash.ProgressBar1.Value = 3
            ' The new verse list starts with one empty group, made by its constructor.
            CVLst = New VerseList()
            SpeakLib.VoiceSetup()
            Dim Window_MainMenu As New frmMainMenu
            If IO.File.Exists(Application.StartupPath & "\Settings.xml") = False Then
                MsgBox("This is the first time Word to Heart has started. Please configure the program before continuing.", MsgBoxStyle.Information)
                Dim setup As New SetupTutor
                setup.ShowDialog()
                setup = Nothing
            End If

            ' File.Create leaves the file open, so Close releases the handle before anything else
            ' opens it.
            If IO.File.Exists(Application.StartupPath & "\History.table") = False Then IO.File.Create(Application.StartupPath & "\History.table").Close()

            splash.ProgressBar1.Value = 4

            ' On a fresh start the list is empty, so the box shows the empty-list placeholder.
            CVLst.UpdateVerseListView(Window_MainMenu.rtfVLst)

            splash.ProgressBar1.Value = 5
            ' The splash is disposed before any message box or dialog, so it does not stay in
            ' front of them.
            splash.Dispose()
            splash = Nothing
            '======== MENU ========
            If newUser = True Then
                MsgBox("Welcome to Word to Heart!" & ControlChars.NewLine & "Since this is your time time using this program, please go over the program's settings and then click done.", MsgBoxStyle.Information)
                Dim setup As New SetupTutor
                setup.ShowDialog()
            End If
            ' ShowDialog blocks until the main menu closes, and main returns only after that.
            Window_MainMenu.ShowDialog()
        Catch ex As Exception
            ' Any exception from startup or from the main menu's lifetime ends up here. Choosing
            ' Yes builds a mail link whose subject carries the product name, version, error
            ' message and stack trace, and opens it through OpenWithDesktop; No and Cancel just
            ' end.
            If MsgBox(Application.ProductName & " had an error and must now shutdown." & ControlChars.NewLine & "Would you like to report the error?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Critical) = MsgBoxResult.Yes Then
                OpenWithDesktop("mailto:bugreport@mail.example?Subject=" & Application.ProductName & " " & Application.ProductVersion & " Error/" & ex.Message & " " & ex.StackTrace)
            End If
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Waits about ms milliseconds while pumping messages, so the window keeps repainting and
    ''' reacting. For Pause(500) the loop calls DoEvents until the timer first ticks, roughly half a
    ''' second later.
    ''' </summary>
    Public Sub Pause(ByVal ms As Integer)
        'A simple pause function that makes a call to windows. Do not use this in a loop without adding a Application.DoEvents, as it could freeze.
        Try
            Dim tmr As New Timer
            tmr.Interval = ms
            tmr.Enabled = True
            tmr.Start()
            ' A forms timer only ticks while messages are pumped, so adding the handler after
            ' Start is enough as long as it comes before the DoEvents loop.
            AddHandler tmr.Tick, AddressOf TickTimer
            While tmr.Enabled = True
                Application.DoEvents()
            End While
            tmr.Dispose()
        Catch ex As Exception
            ' If the timer cannot be used, the wait falls back to Sleep, which blocks the thread
            ' for the whole time.
            System.Threading.Thread.Sleep(ms)
            Application.DoEvents()
        End Try
    End Sub

    ''' <summary>
    ''' Every Pause call uses this handler, and each call has its own timer, which the handler
    ''' reaches through sender.
    ''' </summary>
    Private Sub TickTimer(ByVal sender As Object, ByVal e As EventArgs)
        'A simple little event to stop this madness.
        On Error Resume Next
        ' Disabling the timer that ticked ends the wait loop of its Pause after the first tick.
        DirectCast(sender, Timer).Enabled = False
    End Sub

    ''' <summary>
    ''' Hands a document or an address to the desktop: on Unix to xdg-open, a file path with forward
    ''' slashes and quoted; elsewhere to the shell.
    ''' </summary>
    Public Sub OpenWithDesktop(ByVal target As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            ' Backslashes are turned into slashes before quotes are escaped, so the escaping
            ' backslashes survive. For example, C:\a "b".txt becomes "C:/a \"b\".txt".
            Process.Start("xdg-open", """" & target.Replace("\", "/").Replace("""", "\""") & """")
        Else
            ' On other platforms the shell chooses the handler, such as the mail program for a
            ' mailto link.
            Process.Start(target)
        End If
    End Sub

    ''' <summary>
    ''' Returns True when speech is unavailable, matching the sense of the NoSpeech and
    ''' DisableSpeech settings.
    ''' </summary>
    Public Function CheckSpeech() As Boolean
        'Checks for any voices installed on the system.
        Try
            Dim v As New SpeechLib.SpVoice
            Dim voices As SpeechLib.ISpeechObjectTokens = v.GetVoices("", "")
            ' A voice library with no voices installed counts the same as no speech at all.
            If voices.Count < 1 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ' If the voice object cannot be created or queried, speech also counts as unavailable.
            Return True
        End Try
    End Function
End Module
