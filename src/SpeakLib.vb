' Drives a SAPI SpVoice COM object for text-to-speech, configured from wthSettings. Every entry
' point returns at once when NoSpeech is set. SetupSpeech creates the voice lazily, choosing it by
' index and setting the output format. VoiceSpeak cuts off any running speech, builds a fresh
' voice, and applies the rate and voice from settings. It then blanks the IgnoreChars and speaks
' asynchronously. On Error Resume Next means a failing step is skipped silently rather than
' raised.
Imports System
Imports SpeechLib

Friend Module SpeakLib
    ''' <summary>
    ''' Nothing until SetupSpeech runs; each VoiceSpeak call replaces it.
    ''' </summary>
    Private Voice As SpVoice
    Private m_speakFlags As SpeechVoiceSpeakFlags
    Private Const DefaultFmt As String = "SAFT22kHz16BitMono"
    ''' <summary>
    ''' Each of these characters is replaced by a space before speaking, e.g. "John 3:16" becomes
    ''' "John 3 16".
    ''' </summary>
    Public IgnoreChars() As Char = {".", "&", "*", "(", ")", "{", "}", "[", "]", "<", ">", "/", "\", ":"}
    ''' <summary>
    ''' Holds the last rate given to ChangeRate; VoiceSpeak takes its rate from wthSettings instead.
    ''' </summary>
    Dim vrate As Integer

    Public Sub ChangeRate(ByVal newrate As Integer)
        On Error Resume Next
        If wthSettings.NoSpeech Then Exit Sub
        If Voice Is Nothing Then
            SetupSpeech()
        End If
        ' The rate lasts only until the next VoiceSpeak, which builds a new voice with the rate
        ' from settings.
        Voice.Rate = newrate
        vrate = newrate
    End Sub

    Public Function VoiceStatus() As String
        On Error Resume Next
        VoiceStatus = Nothing
        If wthSettings.NoSpeech Then Exit Function
        If Voice Is Nothing Then
            SetupSpeech()
        End If
        ' Gives the run state's enum name lower-cased, e.g. "srsedone"; it stays Nothing when
        ' speech is off.
        VoiceStatus = Voice.Status.RunningState.ToString.ToLower
    End Function

    Sub VoiceSpeakNULL()
        On Error Resume Next
        If wthSettings.NoSpeech Then Exit Sub
        If Voice Is Nothing Then
            SetupSpeech()
        End If
        ' Speaking a single space with the purge flag stops whatever is being spoken.
        VoiceSpeak(" ")
    End Sub

    Public Sub VoiceSpeak(ByVal whattosay As String)
        On Error Resume Next
        Dim i As Char
        If wthSettings.NoSpeech Then Exit Sub
        If Voice Is Nothing Then
            SetupSpeech()
        End If
        'stop talking first
        If Voice.Status.RunningState <> SpeechRunState.SRSEDone Then Voice.Speak("", SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak)
        ' The new voice takes the voice and output format of the settings from SetupSpeech.
        SetupSpeech()
        Voice.Rate = wthSettings.optionVoiceRate
        ' optionVoice is an index into the installed voices.
        Voice.Voice = Voice.GetVoices("", "").Item(wthSettings.optionVoice)
        For Each i In IgnoreChars
            whattosay = whattosay.Replace(i, " ")
        Next
        ' Async returns at once, and PurgeBeforeSpeak drops any queued text.
        Voice.Speak(whattosay, SpeechVoiceSpeakFlags.SVSFlagsAsync Or SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak)
    End Sub

    Sub SetupSpeech()
        On Error Resume Next
        If wthSettings.NoSpeech = True Then Exit Sub
        Voice = New SpVoiceClass
        Voice.Voice = Voice.GetVoices("", "").Item(wthSettings.optionVoice)
        ' Turning this off keeps the format chosen below when the stream is reassigned, instead of
        ' letting the voice pick its own.
        Voice.AllowAudioOutputFormatChangesOnNextSet = False
        ' Quality values other than 0, 1 or 2 leave the default format.
        If wthSettings.optionVoiceQuality = 0 Then
            '== stereo 11khz (poor quality)
            Voice.AudioOutputStream.Format.Type = SpeechAudioFormatType.SAFT11kHz16BitStereo
        ElseIf wthSettings.optionVoiceQuality = 1 Then
            '== stereo 22khz (good quality)
            Voice.AudioOutputStream.Format.Type = SpeechAudioFormatType.SAFT22kHz16BitStereo
        ElseIf wthSettings.optionVoiceQuality = 2 Then
            '== stereo 44khz (best quality)
            Voice.AudioOutputStream.Format.Type = SpeechAudioFormatType.SAFT44kHz16BitStereo
        End If
        ' Assigning the stream back to itself applies the changed format.
        Voice.AudioOutputStream = Voice.AudioOutputStream
    End Sub

    Public Sub VoiceSetup()
        On Error Resume Next
        If wthSettings.NoSpeech Then Exit Sub
        ' Unlike SetupSpeech, this never creates Voice; if it is Nothing, every line fails and is
        ' skipped.
        Voice.AllowAudioOutputFormatChangesOnNextSet = False
        If wthSettings.optionVoiceQuality = 0 Then
            '== stereo 11khz (poor quality)
            Voice.AudioOutputStream.Format.Type = SpeechAudioFormatType.SAFT11kHz16BitStereo
        ElseIf wthSettings.optionVoiceQuality = 1 Then
            '== stereo 22khz (good quality)
            Voice.AudioOutputStream.Format.Type = SpeechAudioFormatType.SAFT22kHz16BitStereo
        ElseIf wthSettings.optionVoiceQuality = 2 Then
            '== stereo 44khz (best quality)
            Voice.AudioOutputStream.Format.Type = SpeechAudioFormatType.SAFT44kHz16BitStereo
        End If
        Voice.AudioOutputStream = Voice.AudioOutputStream
    End Sub

End Module
