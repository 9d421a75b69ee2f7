' Shows one verse at a time on the shared Viewport form and speaks it through SpeakLib. Render
' fills the text and speech copies of the verse, calls LoadGraphics for fonts, brushes, positions
' and an optional backdrop, then walks the verse in steps of WPS words. Each step sets the
' frmViewport draw flags and text, redraws, and waits in PauseOnMe or on the voice, checking for
' skip or a hidden viewport between phases. The whole walk repeats for the configured number of
' rounds, after which the shared drawing objects are cleared.
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Drawing.Text

Public Class Renderer


    'One cycle should read one verse
    '   -wait
    '   -chapter:verse reference
    '   -wait
    '   -Proceded by wpm words
    '   -wait
    '   -Then again without the background image
    '   -wait for the voice to read the last remaining words

    Dim tmr As New System.Windows.Forms.Timer
    Dim bRun As Boolean = True

    ''' <summary>
    ''' Seconds for each pause, overwritten from WaitTime in Render; it also sets the reading pause
    ''' when speech is off.
    ''' </summary>
    Dim nHowLong As Integer = 3
    ''' <summary>
    ''' The Text fields feed the display and the Speech fields feed the voice.
    ''' </summary>
    Dim TextScriptureRefEx As String
    Dim SpeechScriptureRef As String
    Dim TextScriptureContentsEx() As String
    Dim SpeechScriptureContents() As String
    ''' <summary>
    ''' Index of the last word shown; the display always holds words 0 through CurrentWord.
    ''' </summary>
    Dim CurrentWord As Integer = 0 'the current word for this verse
    ''' <summary>
    ''' vrs.ScriptureText must already hold the verse split into words, as Runner does before
    ''' calling this. The text and speech arrays are the same array.
    ''' </summary>
    Public Sub Render(ByVal vrs As FormattedVerseList.VersesGroup.Verses)
        Try
            TextScriptureRefEx = vrs.ReferenceName
            TextScriptureContentsEx = vrs.ScriptureText

            SpeechScriptureRef = vrs.ReferenceName
            ' A reference such as "X 3:16-18" is spoken as "X 3 16 to 18".
            SpeechScriptureRef = SpeechScriptureRef.Replace(":", " ")
            SpeechScriptureRef = SpeechScriptureRef.Replace("-", " to ")
            SpeechScriptureContents = vrs.ScriptureText

            ' LoadGraphics has to run before the first Redraw, since it creates the fonts, brushes
            ' and positions the drawing uses.
            LoadGraphics()

            'load tts:
            If wthSettings.NoSpeech = False Then SpeakLib.ChangeRate(wthSettings.optionVoiceRate)
            TTSSpeed = wthSettings.optionVoiceRate
            'end load tts

            nHowLong = wthSettings.WaitTime

            'repeat the verse NumberOfRounds or infinity
            Dim rounds As Integer
            ' The loop tests at the bottom, so one round always runs. NumberOfRounds 2 runs nRound
            ' 1 and 2 and stops at 3, and infinite mode stops after 999 rounds.
            Dim nRound As Integer = 1
            rounds = wthSettings.NumberOfRounds
            If wthSettings.InfiniteRounds = True Then rounds = 999
            Do
                ' With WPS 3, CurrentWord goes -1, 2, 5, 8..., so the first step shows words 0
                ' through 2.
                CurrentWord = -1
                ' The reference text and content position are reset at the start of each round.
                frmViewport.ScriptureRefText = TextScriptureRefEx
                UpdateContentsRect()

                Do
                    Dim showQuiz As Boolean = wthSettings.ShowTest
                    CurrentWord += wthSettings.WPS
                    ' Clamped to the last index, so the last step can add fewer than WPS words and
                    ' the inner loop stops there. A verse with no words gives -1, and its one step
                    ' shows no words.
                    If CurrentWord > TextScriptureContentsEx.Length - 1 Then CurrentWord = TextScriptureContentsEx.Length - 1

                    ' Exit Do leaves only the step loop. The outer loop still counts its remaining
                    ' rounds, but with the skip flag still set each of them leaves at this check.
                    If frmViewport.UserWantsToSkip Or (Viewport.Visible = False) Then Exit Do

                    Application.DoEvents()
                    If wthSettings.NoSpeech = False Then SpeakLib.ChangeRate(TTSSpeed)
                    ' Each step draws four phases: backdrop only, then backdrop and reference,
                    ' then backdrop, reference and words, then backdrop and reference again.
                    frmViewport.DrawBackdrop = True
                    frmViewport.DrawReference = False
                    frmViewport.DrawContext = False
                    Viewport.Redraw(Viewport.CreateGraphics)
                    If frmViewport.UserWantsToSkip Or (Viewport.Visible = False) Then Exit Do
                    PauseOnMe(nHowLong)

                    If frmViewport.UserWantsToSkip Or (Viewport.Visible = False) Then Exit Do
                    frmViewport.DrawBackdrop = True
                    frmViewport.DrawReference = True
                    frmViewport.DrawContext = False
                    Viewport.Redraw(Viewport.CreateGraphics)
                    If wthSettings.NoSpeech = False Then SpeakLib.ChangeRate(TTSSpeed)

                    ' The reference is spoken only while CurrentWord is below WPS, which is the
                    ' first step of each round.
                    If CurrentWord < wthSettings.WPS Then
                        If wthSettings.NoSpeech = False Then
                            SpeakLib.VoiceSpeak(SpeechScriptureRef)
                            If frmViewport.UserWantsToSkip Or (Viewport.Visible = False) Then Exit Do
                            ' The wait polls the voice status until it ends with "srsedone". Exit
                            ' Do here leaves only this wait loop, so the check after End If is
                            ' repeated to leave the step.
                            Do Until SpeakLib.VoiceStatus.EndsWith("srsedone") = True
                                If frmViewport.UserWantsToSkip Or (Viewport.Visible = False) Then Exit Do
                                Application.DoEvents()
                            Loop
                        Else : PauseOnMe(nHowLong)
                        End If
                        If frmViewport.UserWantsToSkip Or (Viewport.Visible = False) Then Exit Do
                        PauseOnMe(nHowLong)
                    End If

                    ' The text is rebuilt from word 0 on each step. With "In the beginning God"
                    ' and WPS 3 the first step shows "In the beginning " and the second "In the
                    ' beginning God ", and each step speaks all of it.
                    frmViewport.ScriptureContentsText = ""
                    For i = 0 To CurrentWord
                        frmViewport.ScriptureContentsText &= TextScriptureContentsEx(i) & " "
                    Next
                    ' The text length has changed, so the vertical position is worked out again.
                    UpdateContentsRect()

                    frmViewport.DrawBackdrop = True
                    frmViewport.DrawReference = True
                    frmViewport.DrawContext = True
                    Viewport.Redraw(Viewport.CreateGraphics)

                    If wthSettings.NoSpeech = False Then SpeakLib.ChangeRate(TTSSpeed)
                    If wthSettings.NoSpeech = False Then
                        SpeakLib.VoiceSpeak(frmViewport.ScriptureContentsText)
                        If frmViewport.UserWantsToSkip Or (Viewport.Visible = False) Then Exit Do
                        Do Until SpeakLib.VoiceStatus.EndsWith("srsedone") = True
                            If frmViewport.UserWantsToSkip Or (Viewport.Visible = False) Then Exit Do
                            Application.DoEvents()
                        Loop
                    Else
                        ' With speech off, the pause grows with the words shown: CurrentWord 11
                        ' and nHowLong 3 give 11 \ 1 = 11 seconds, and nHowLong 2 gives 5.
                        PauseOnMe(CurrentWord \ (4 - nHowLong))
                    End If
                    If frmViewport.UserWantsToSkip Or (Viewport.Visible = False) Then Exit Do
                    PauseOnMe(nHowLong)

                    frmViewport.DrawBackdrop = True
                    frmViewport.DrawReference = True
                    frmViewport.DrawContext = False
                    Viewport.Redraw(Viewport.CreateGraphics)

                    If frmViewport.UserWantsToSkip Or (Viewport.Visible = False) Then Exit Do
                    PauseOnMe(nHowLong)

                    ' Music is checked once per step and replaced when the song has ended.
                    If wthSettings.optionPlayMidi = True Then MidiPlayer.LoopSong(Viewport)

                    ' showQuiz is read at the top of the step, so a ShowTest change takes effect on
                    ' the next step.
                    If showQuiz = True Then
                        Dim quizbox As New frmQuizOnVerse
                        ' The quiz asks about only the words shown so far.
                        quizbox.Label1.Text = "What does " & vrs.ReferenceName & " say so far?"
                        quizbox.TextBox1.Text = ""
                        If quizbox.ShowDialog = Windows.Forms.DialogResult.OK Then
                            Quiz.QuizVerse(quizbox.TextBox1.Text, frmViewport.ScriptureContentsText, quizbox)
                        End If
                        quizbox.Dispose()
                    End If

                Loop While CurrentWord <> TextScriptureContentsEx.Length - 1

                'loop verse for the proper number of rounds
                nRound += 1
            Loop While nRound <= rounds

            ' Speech is silenced and the shared drawing objects are released, so the next Render's
            ' LoadGraphics starts afresh.
            SpeakLib.VoiceSpeakNULL()
            ' The skip flag is cleared only here, after all rounds, so a skip ends this verse and
            ' the next verse plays normally.
            frmViewport.UserWantsToSkip = False
            frmViewport.BackBitmap = Nothing
            frmViewport.Shadowbrush = Nothing
            frmViewport.ScripRefbrush = Nothing
            frmViewport.ScripRefFont = Nothing
            frmViewport.ScripRefFormt = Nothing
            frmViewport.ScripContextbrush = Nothing
            frmViewport.ScripContextFont = Nothing
            frmViewport.ScripContextFormt = Nothing
        Catch ex As System.Exception
            ' Any exception ends this verse. Yes opens a mail message, and No or Cancel simply
            ' returns.
            If MsgBox("The Bible tutor encountered a critical error and cannot continue." & ControlChars.CrLf & _
                        "Would you like to report the error?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Critical) = MsgBoxResult.Yes Then
                ' The subject holds the product name, version, error message and stack trace,
                ' escaped so it fits in the URI.
                Dim subject As String = Application.ProductName & " " & Application.ProductVersion & _
                             " Error/" & ex.Message & " " & ex.StackTrace
                OpenWithDesktop("mailto:bugs@tutor.example?Subject=" & Uri.EscapeDataString(subject))
            End If
        End Try
    End Sub


    Private Sub DrawText(ByVal g As Graphics, ByVal sText As String, ByVal fFont As Font, _
               ByVal bBrush As Brush, ByVal x As Integer, ByVal Y As Integer)
        ' Draws a text string at the specified location.
        On Error Resume Next
        g.DrawString(sText, fFont, bBrush, x, Y)
    End Sub

    ''' <summary>
    ''' Picks a random .jpg from ImagesDir when that folder exists, otherwise from "backdrops" under
    ''' the startup path. With 3 files, CInt(2 * Rnd) gives an index from 0 to 2.
    ''' </summary>
    Private Function GetRandomBackdrop() As String
        On Error Resume Next

        Dim indx As Integer
        Dim txtFMList() As String
        Do
            Dim FolderPath As String = Application.StartupPath & "\backdrops"
            ' An images folder that exists is used as given.
            If Directory.Exists(wthSettings.ImagesDir) Then FolderPath = wthSettings.ImagesDir
            Dim maxindx As Integer = Directory.GetFiles(FolderPath, "*.jpg").Length
            txtFMList = Directory.GetFiles(FolderPath, "*.jpg")
            Randomize()
            indx = CInt((maxindx - 1) * Rnd())
        Loop Until File.Exists(txtFMList(indx))
        Return txtFMList(indx)
    End Function

    ''' <summary>
    ''' Centres the words vertically when they are short enough for the viewport's size class, at
    ''' Height \ 2 - 15, e.g. 285 for an 800x600 viewport with 300 characters. Otherwise Y is 30, as
    ''' it is for sizes outside all three classes such as 1280x700. X is kept.
    ''' </summary>
    Public Sub UpdateContentsRect()
        On Error Resume Next

        ' Before any words are set there is no text, so the position stays as LoadGraphics left
        ' it.
        If frmViewport.ScriptureContentsText Is Nothing Then Exit Sub
        Dim yAdjust As Integer = 30
        If Viewport.Width <= 640 And Viewport.Height <= 480 Then
            If frmViewport.ScriptureContentsText.Length <= 400 Then
                yAdjust = (Viewport.Height \ 2) - 15
            End If
        ElseIf (Viewport.Width < 1024 And Viewport.Width > 640) And (Viewport.Height < 768 And Viewport.Height > 480) Then
            If frmViewport.ScriptureContentsText.Length <= 500 Then
                yAdjust = (Viewport.Height \ 2) - 15
            End If
        ElseIf Viewport.Width >= 1024 And Viewport.Height >= 768 Then
            If frmViewport.ScriptureContentsText.Length <= 600 Then
                yAdjust = (Viewport.Height \ 2) - 15
            End If
        End If
        frmViewport.ScriptureContRect = New System.Drawing.Point(frmViewport.ScriptureContRect.X, yAdjust)
    End Sub

    ''' <summary>
    ''' Sets the words at (10,10) and the reference at the left edge near the bottom: a 768 pixel
    ''' high viewport with font size 20 puts it at 768 - 55 = 713.
    ''' </summary>
    Private Sub LoadGraphics()
        On Error Resume Next

        Dim refFontHeight As Single = wthSettings.TutorRefFontSize

        Dim cx As Integer, cy As Integer, rx As Integer, ry As Integer
        ' A viewport outside the first two size classes, e.g. 1280x700, takes the third.
        If Viewport.Width <= 640 And Viewport.Height <= 480 Then
            cx = 10
            cy = 10
            rx = 0
            ry = Viewport.Height - CInt(refFontHeight + 35)
        ElseIf (Viewport.Width < 1024 And Viewport.Width > 640) And (Viewport.Height < 768 And Viewport.Height > 480) Then
            cx = 10
            cy = 10
            rx = 0
            ry = Viewport.Height - CInt(refFontHeight + 35)
        Else
            cx = 10
            cy = 10
            rx = 0
            ry = Viewport.Height - CInt(refFontHeight + 35)
        End If
        frmViewport.ScriptureContRect = New System.Drawing.Point(cx, cy)

        frmViewport.ScriptureRefRect = New System.Drawing.Point(rx, ry)

        ' A gradient with the same colour at both ends gives a solid fill over the client area.
        ' Colours come from the settings as ARGB integers.
        frmViewport.Shadowbrush = New LinearGradientBrush( _
         Viewport.ClientRectangle, _
         Color.FromArgb(wthSettings.ShadowColor), _
         Color.FromArgb(wthSettings.ShadowColor), _
         LinearGradientMode.Horizontal)

        'RefFont
        frmViewport.ScripRefbrush = New LinearGradientBrush( _
            Viewport.ClientRectangle, _
            Color.FromArgb(wthSettings.TutorRefFontForeColor), _
            Color.FromArgb(wthSettings.TutorRefFontForeColor), _
            LinearGradientMode.Horizontal)
        frmViewport.ScripRefFont = New Font(wthSettings.TutorRefFontName, wthSettings.TutorRefFontSize)
        ' LineLimit shows only whole lines of text within the layout area.
        frmViewport.ScripRefFormt = New StringFormat(StringFormatFlags.LineLimit)
        frmViewport.ScripRefFormt.Alignment = StringAlignment.Center
        'ContextFont
        frmViewport.ScripContextbrush = New LinearGradientBrush( _
            Viewport.ClientRectangle, _
            Color.FromArgb(wthSettings.TutorScriptureFontForeColor), _
            Color.FromArgb(wthSettings.TutorScriptureFontForeColor), _
            LinearGradientMode.Horizontal)
        frmViewport.ScripContextFont = New Font(wthSettings.TutorScriptureFontName, wthSettings.TutorScriptureFontSize)
        frmViewport.ScripContextFormt = New StringFormat(StringFormatFlags.LineLimit)
        frmViewport.ScripContextFormt.Alignment = StringAlignment.Center
        ' The image bytes are read fully into memory before the Bitmap is built, so the file
        ' itself is not held open.
        If wthSettings.DrawImages Then frmViewport.BackBitmap = New Bitmap(New MemoryStream(File.ReadAllBytes(GetRandomBackdrop)))
    End Sub

    ''' <summary>
    ''' Waits up to the given seconds while pumping messages, ending early on skip or when the
    ''' viewport is hidden. Zero seconds makes the Interval setter throw, and the Catch then sleeps
    ''' 0 ms and returns.
    ''' </summary>
    Private Sub PauseOnMe(ByVal seconds As Integer)
        Try
            tmr = New System.Windows.Forms.Timer
            tmr.Interval = seconds * 1000
            tmr.Enabled = True
            tmr.Start()
            ' Adding the handler after Start is enough, since ticks are only delivered inside
            ' DoEvents in the loop below.
            AddHandler tmr.Tick, AddressOf TickTimer
            Do Until tmr.Enabled = False Or Viewport.Visible = False
                Application.DoEvents()
                If frmViewport.UserWantsToSkip = True Then tmr.Enabled = False
            Loop
            ' Each call creates and disposes its own timer, so no timer outlives the wait.
            tmr.Dispose()
            tmr = Nothing
        Catch ex As System.Exception
            System.Threading.Thread.Sleep(seconds * 1000)
            Application.DoEvents()
        End Try
    End Sub

    ''' <summary>
    ''' The first tick disables the timer, which ends the wait loop in PauseOnMe.
    ''' </summary>
    Private Sub TickTimer(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            tmr.Enabled = False
        Catch ex As System.Exception
        End Try
    End Sub
End Class
