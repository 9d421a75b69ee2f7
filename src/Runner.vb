Public Class Runner
    Private Shared Owner As System.Windows.Forms.Form

    'the owner of the instance

    Public Sub Run(ByVal Owner As System.Windows.Forms.Form, ByVal vlst As FormattedVerseList)
        On Error Resume Next

        Viewport = New frmViewport
        Viewport.WindowState = FormWindowState.Maximized
        Viewport.FormBorderStyle = FormBorderStyle.None
        Viewport.Show()

        ' Only the group at LastGroup is played.
        For i = 0 To vlst.vlGroups(vlst.LastGroup).objVerses.Length - 1

            'Parse the VerseList:

            If frmViewport.UserWantsToEnd Then Exit For

            ' Each verse gets a newly chosen random song, which is stopped after the verse.
            If wthSettings.optionPlayMidi = True Then MidiPlayer.PlayRandomMidi(Viewport)

            ' Splitting on spaces drops the empty words that extra spaces would give.
            Dim cspl(0) As Char 'parses the array by using a blank space character
            cspl(0) = " "
            'if there is a verse linguistic error, these operations will not work (no chapter index, no VerseIndexlower and upper bound)
            vlst.vlGroups(vlst.LastGroup).objVerses(i).ScriptureText = vlst.vlGroups(vlst.LastGroup).objVerses(i).Contents.Split(cspl, StringSplitOptions.RemoveEmptyEntries)


            'Renders the VerseList
            'the formatted verse list to reproduce its verses
            'you want to pass the verses by its variable, not the text name.
            'HISTORY
            History.AddVerseHistory(vlst.vlGroups(vlst.LastGroup).objVerses(i).ReferenceName)

            Dim verseRenderer As New Renderer
            verseRenderer.Render(vlst.vlGroups(vlst.LastGroup).objVerses(i))

            verseRenderer = Nothing

            If wthSettings.optionPlayMidi = True Then MidiPlayer.StopPlaying(Viewport)

            System.Windows.Forms.Application.DoEvents()
        Next
        ' Reset so the next Run is not ended at once.
        frmViewport.UserWantsToEnd = False
        Viewport.Close()
        Viewport.Dispose()
        Viewport = Nothing
    End Sub
End Class
