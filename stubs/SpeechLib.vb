' Stand-in for the SAPI 5 speech interop (SpeechLib): there is no COM here and no speech device.
' Speak writes "speak: <text>" to standard output and the voice reports that it is speaking for a
' time that grows with the words and shrinks with a higher Rate.
Namespace SpeechLib

    Public Enum SpeechVoiceSpeakFlags
        SVSFDefault = 0
        SVSFlagsAsync = 1
        SVSFPurgeBeforeSpeak = 2
    End Enum

    Public Enum SpeechRunState
        SRSEDone = 1
        SRSEIsSpeaking = 2
    End Enum

    Public Enum SpeechAudioFormatType
        SAFT11kHz16BitStereo = 11
        SAFT22kHz16BitStereo = 23
        SAFT44kHz16BitStereo = 39
    End Enum

    Public Interface ISpeechObjectToken
        Function GetDescription(Optional ByVal Locale As Integer = 0) As String
    End Interface

    Public Interface ISpeechObjectTokens
        Inherits IEnumerable
        ReadOnly Property Count() As Integer
        Default ReadOnly Property Item(ByVal Index As Integer) As ISpeechObjectToken
    End Interface

    Public Class SpObjectToken
        Implements ISpeechObjectToken
        Private ReadOnly m_description As String

        Public Sub New(ByVal description As String)
            m_description = description
        End Sub

        Public Function GetDescription(Optional ByVal Locale As Integer = 0) As String Implements ISpeechObjectToken.GetDescription
            Return m_description
        End Function
    End Class

    Public Class SpObjectTokens
        Implements ISpeechObjectTokens
        Private ReadOnly m_tokens As New List(Of ISpeechObjectToken)

        Public Sub New(ByVal ParamArray tokens() As ISpeechObjectToken)
            m_tokens.AddRange(tokens)
        End Sub

        Public ReadOnly Property Count() As Integer Implements ISpeechObjectTokens.Count
            Get
                Return m_tokens.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Index As Integer) As ISpeechObjectToken Implements ISpeechObjectTokens.Item
            Get
                Return m_tokens(Index)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_tokens.GetEnumerator()
        End Function
    End Class

    Public Class SpAudioFormat
        Public Type As SpeechAudioFormatType = SpeechAudioFormatType.SAFT22kHz16BitStereo
    End Class

    Public Class SpAudioStream
        Public ReadOnly Format As New SpAudioFormat
    End Class

    Public Class SpVoiceStatus
        Private ReadOnly m_voice As SpVoice

        Public Sub New(ByVal voice As SpVoice)
            m_voice = voice
        End Sub

        Public ReadOnly Property RunningState() As SpeechRunState
            Get
                If DateTime.UtcNow < m_voice.SpeakingUntil Then Return SpeechRunState.SRSEIsSpeaking
                Return SpeechRunState.SRSEDone
            End Get
        End Property
    End Class

    Public Class SpVoice
        ''' <summary>
        ''' Lists only this one voice; SAPI lists each voice installed on the machine.
        ''' </summary>
        Private Shared ReadOnly InstalledVoices As New SpObjectTokens(New SpObjectToken("Stand-in Voice"))
        Friend SpeakingUntil As DateTime = DateTime.MinValue
        Public Voice As ISpeechObjectToken = InstalledVoices(0)
        Public Rate As Integer
        Public AllowAudioOutputFormatChangesOnNextSet As Boolean = True
        Public AudioOutputStream As New SpAudioStream

        Public Function GetVoices(Optional ByVal RequiredAttributes As String = "", Optional ByVal OptionalAttributes As String = "") As ISpeechObjectTokens
            ' Both attribute filters are ignored, unlike SAPI, which returns only the voices
            ' matching them.
            Return InstalledVoices
        End Function

        Public ReadOnly Property Status() As SpVoiceStatus
            Get
                Return New SpVoiceStatus(Me)
            End Get
        End Property

        ''' <summary>
        ''' Each word takes 200 ms at rate 0, twice as long at -10 and half as long at 10.
        ''' </summary>
        Public Function Speak(ByVal Text As String, Optional ByVal Flags As SpeechVoiceSpeakFlags = SpeechVoiceSpeakFlags.SVSFDefault) As Integer
            If (Flags And SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak) <> 0 Then SpeakingUntil = DateTime.MinValue
            Dim words As Integer = Text.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries).Length
            If words = 0 Then Return 0
            Console.WriteLine("speak: " & Text)
            ' Returns at once whatever the flags; SAPI's Speak without SVSFlagsAsync waits until
            ' the text has been spoken.
            SpeakingUntil = DateTime.UtcNow.AddMilliseconds(words * 200 * Math.Pow(2, -Rate / 10))
            Return 1
        End Function
    End Class

    Public Class SpVoiceClass
        Inherits SpVoice
    End Class

End Namespace
