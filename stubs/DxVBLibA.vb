' Stand-in for the DirectX 8 interop (DxVBLibA): there is no COM here and no sound device.
' A segment holds the MIDI file it was loaded from; PlaySegmentEx writes "music: <file>" to
' standard output, and the segment plays until StopEx or CloseDown.
Namespace DxVBLibA

    Public Enum CONST_DMUS_SEGF_FLAGS
        DMUS_SEGF_DEFAULT = &H4000
    End Enum

    Public Enum CONST_DMUS_NOTIFICATION_TYPE
        DMUS_NOTIFY_ON_SEGMENT = 4
    End Enum

    Public Enum CONST_DMUS_AUDIO
        DMUS_AUDIOF_ALL = &H3F
    End Enum

    Public Enum CONST_DMUSIC_STANDARD_AUDIO_PATH
        DMUS_APATH_DYNAMIC_STEREO = 8
    End Enum

    Public Class DirectMusicSegment8
        Public ReadOnly Filename As String

        Public Sub New(ByVal Filename As String)
            Me.Filename = Filename
        End Sub

        Public Sub SetStandardMidiFile()
        End Sub
    End Class

    Public Class DirectMusicLoader8
        ''' <summary>
        ''' Reads the whole file, so a missing or unreadable file fails here as it would in DirectX.
        ''' </summary>
        Public Function LoadSegment(ByVal Filename As String) As DirectMusicSegment8
            IO.File.ReadAllBytes(Filename)
            Return New DirectMusicSegment8(Filename)
        End Function
    End Class

    Public Class DirectMusicPerformance8
        Private m_playing As DirectMusicSegment8

        ''' <summary>
        ''' Ignores every argument and opens no device; DirectX's InitAudio sets up the
        ''' performance's sound output.
        ''' </summary>
        Public Sub InitAudio(ByVal hWnd As Integer, ByVal Flags As CONST_DMUS_AUDIO, ByVal AudioParams As Object, ByVal DirectSound As Object, ByVal DefaultPathType As CONST_DMUSIC_STANDARD_AUDIO_PATH, ByVal ChannelCount As Integer)
        End Sub

        Public Sub SetMasterAutoDownload(ByVal AutoDownload As Boolean)
        End Sub

        ''' <summary>
        ''' The volume is dropped; DirectX would change the performance's master volume.
        ''' </summary>
        Public Sub SetMasterVolume(ByVal Volume As Integer)
        End Sub

        Public Function PlaySegmentEx(ByVal Source As DirectMusicSegment8, ByVal Flags As CONST_DMUS_SEGF_FLAGS, ByVal StartTime As Integer, ByVal From As Object, ByVal AudioPath As Object) As Object
            m_playing = Source
            Console.WriteLine("music: " & Source.Filename)
            Return Nothing
        End Function

        Public Function IsPlaying(ByVal Segment As DirectMusicSegment8, ByVal SegmentState As Object) As Boolean
            Return Segment IsNot Nothing AndAlso Segment Is m_playing
        End Function

        Public Sub StopEx(ByVal ObjectToStop As Object, ByVal StopTime As Integer, ByVal Flags As CONST_DMUS_SEGF_FLAGS)
            If ObjectToStop Is m_playing Then m_playing = Nothing
        End Sub

        Public Sub CloseDown()
            m_playing = Nothing
        End Sub

        Public Sub AddNotificationType(ByVal NotificationType As CONST_DMUS_NOTIFICATION_TYPE)
        End Sub

        Public Sub SetNotificationHandle(ByVal EventHandle As Integer)
        End Sub
    End Class

    Public Class DirectX8
        Public Function DirectMusicPerformanceCreate() As DirectMusicPerformance8
            Return New DirectMusicPerformance8
        End Function

        Public Function DirectMusicLoaderCreate() As DirectMusicLoader8
            Return New DirectMusicLoader8
        End Function

        ''' <summary>
        ''' Returns the form's window handle; DirectX's CreateEvent takes a DirectXEvent8 callback
        ''' object and returns a new event handle.
        ''' </summary>
        Public Function CreateEvent(ByVal Form As System.Windows.Forms.Form) As Integer
            Return Form.Handle.ToInt32()
        End Function
    End Class

    Public Class DirectX8Class
        Inherits DirectX8
    End Class

End Namespace
