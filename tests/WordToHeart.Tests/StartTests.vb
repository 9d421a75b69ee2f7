''' <summary>
''' Checks the first start in a process of its own: Run deletes Settings.xml and answers the welcome
''' and the options dialog, then the queued step reads the verse list and closes the main menu.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub FirstStartWritesSettingsWelcomesAndOpensTheMainMenu()
        If RanApart(Me) Then Return
        Dim list As String = Nothing
        Expect(Of frmMainMenu)(Sub(f)
                                   list = f.rtfVLst.Text
                                   f.Button3.PerformClick()
                               End Sub)
        Run(firstStart:=True)
        Assert.StartsWith("Welcome to Word to Heart!", Messages.Last())
        Assert.True(IO.File.Exists(IO.Path.Combine(Folder, "Settings.xml")))
        Assert.Equal("(The verse list is empty.)", list)
    End Sub
End Class
