' Plays background MIDI music through DirectMusic, picking a random file from one folder.
' LoadMidiList fills the shared playlist and its count and has to run before PlayRandomMidi, which
' builds a new DirectX, performance and loader set on each call and starts one segment.
' StopPlaying tears that set down. LoopSong, polled by the renderer, starts a new random song once
' the current segment stops playing. All state is Shared, and the NoDX setting makes each public
' sub return at once.
Imports DxVBLibA
Imports System.IO

Public Class MidiPlayer

    Private Shared oDX As DxVBLibA.DirectX8
    Public Shared oDMPerf As DxVBLibA.DirectMusicPerformance8
    Private Shared oDMLoader As DxVBLibA.DirectMusicLoader8
    Private Shared oDMSeg As DxVBLibA.DirectMusicSegment8
    Private Shared segstate As DxVBLibA.DirectMusicSegment8
    Private Shared hEvent As Integer
    Public Shared MidiFolder As String
    Public Shared m_playlist() As String

    ''' <summary>
    ''' maxindex counts every file in the folder, whatever its type, and matches m_playlist.Length
    ''' after LoadMidiList.
    ''' </summary>
    Public Shared maxindex As Integer = 0
    Public Shared cindex As Integer = 0
    Public Shared musicindex As Integer = 0

    Public Shared Sub LoadMidiList()
        On Error Resume Next
        If wthSettings.NoDX Then Exit Sub
        Dim folder As String = wthSettings.MidiFolder
        If Directory.Exists(folder) Then
            MidiFolder = folder
        Else
            ' A folder that does not exist is read as relative to the startup path, e.g. "midi"
            ' becomes "\midi\" and then StartupPath & "\midi\".
            If folder.StartsWith("\") = False Then
                folder = folder.Insert(0, "\")
            End If
            If folder.EndsWith("\") = False Then
                folder = folder.Insert(folder.Length, "\")
            End If
            MidiFolder = Application.StartupPath & folder
        End If
        'the music player should be initialized after this sub in order for it to work properly
        maxindex = Directory.GetFiles(MidiFolder).Length
        m_playlist = Directory.GetFiles(MidiFolder)
    End Sub

    Public Shared Sub StopPlaying(ByVal frm As System.Windows.Forms.Form)

        Try
            If wthSettings.NoDX Then Exit Sub
            If wthSettings.optionPlayMidi = False Then Exit Sub
            If oDMPerf Is Nothing Then Exit Sub
            'stop music
            oDMPerf.StopEx(oDMSeg, 0, CONST_DMUS_SEGF_FLAGS.DMUS_SEGF_DEFAULT)
            oDMSeg = Nothing
            oDMLoader = Nothing
            oDMPerf.CloseDown()
            oDMPerf = Nothing
            oDX = Nothing

            oDMPerf.AddNotificationType(CONST_DMUS_NOTIFICATION_TYPE.DMUS_NOTIFY_ON_SEGMENT)

            hEvent = oDX.CreateEvent(frm)
            oDMPerf.SetNotificationHandle(hEvent)
        Catch ex As System.Exception
            ' On any exception the four DirectX references still end up cleared, as on the normal
            ' path.
            oDMSeg = Nothing
            oDMLoader = Nothing
            oDMPerf = Nothing
            oDX = Nothing
        End Try
    End Sub

    Public Shared Sub LoopSong(ByVal frm As System.Windows.Forms.Form)
        On Error Resume Next
        If wthSettings.NoDX Then Exit Sub
        ' Once the segment has finished, the old performance is closed and a new random song is
        ' started.
        If oDMPerf.IsPlaying(oDMSeg, segstate) = False Then
            StopPlaying(frm)
            PlayRandomMidi(frm)
        End If
    End Sub

    Public Shared Sub PlayRandomMidi(ByVal frm As System.Windows.Forms.Form)
        On Error Resume Next
        If wthSettings.NoDX Then Exit Sub
        If wthSettings.optionPlayMidi = False Then Exit Sub

        ' MIDI CODE
        ' Creates a DirectX instance
        oDX = New DxVBLibA.DirectX8Class

        ' Create a performance object
        oDMPerf = oDX.DirectMusicPerformanceCreate()

        ' Create a loader object
        oDMLoader = oDX.DirectMusicLoaderCreate

        ' Audio is tied to the form's window handle, with all audio features, a dynamic stereo
        ' path and 128 performance channels.
        oDMPerf.InitAudio(frm.Handle.ToInt32(), CONST_DMUS_AUDIO.DMUS_AUDIOF_ALL, Nothing, Nothing, CONST_DMUSIC_STANDARD_AUDIO_PATH.DMUS_APATH_DYNAMIC_STEREO, 128)
        oDMPerf.SetMasterAutoDownload(True)
        oDMPerf.SetMasterVolume(wthSettings.MusicVolume)

        ' Download the segment.
        Randomize()
        ' Rnd is below 1 and CInt rounds, so with 5 files (4 * Rnd) lies in 0 to under 4 and gives
        ' an index from 0 to 4.
        cindex = CInt((maxindex - 1) * Rnd())
        Dim s As String = m_playlist(cindex)

        oDMSeg = oDMLoader.LoadSegment(s)

        ' Set the MIDI File so it cuts of at the end of the midi.
        oDMSeg.SetStandardMidiFile()
        ' Play the music
        oDMPerf.PlaySegmentEx(oDMSeg, CONST_DMUS_SEGF_FLAGS.DMUS_SEGF_DEFAULT, Nothing, Nothing, Nothing)
    End Sub
End Class
