' Loads application settings from Settings.xml beside the executable into the CfgDS dataset. It
' then copies each column of the first row of the first table into a wthSettings field. Columns
' are taken by position, not by name, so the file's column order must match these indexes. On
' Error Resume Next means a missing file, a missing column or a failed conversion skips only that
' assignment. In that case the field keeps its earlier value.
Imports System
Imports System.Windows.Forms

Module XmlSettings
    Public Sub LoadXmlSettings()
        On Error Resume Next
        ' If the file is missing, the read fails silently, every following lookup fails too, and
        ' all settings keep their current values.
        CfgDS.ReadXml(Application.StartupPath & "\Settings.xml")
        ' Item returns an Object that is converted implicitly to the field's type.
        wthSettings.optionVoice = CfgDS.Tables(0).Rows(0).Item(0)
        ' Column order differs from the assignment order here: column 2 is quality and column 1 is
        ' rate.
        wthSettings.optionVoiceQuality = CfgDS.Tables(0).Rows(0).Item(2)
        wthSettings.optionVoiceRate = CfgDS.Tables(0).Rows(0).Item(1)
        wthSettings.optionPlayMidi = CfgDS.Tables(0).Rows(0).Item(3)
        wthSettings.WPS = CfgDS.Tables(0).Rows(0).Item(4)
        wthSettings.WaitTime = CfgDS.Tables(0).Rows(0).Item(5)
        wthSettings.QuizSkill = CfgDS.Tables(0).Rows(0).Item(6)
        ' MusicVolume is column 8 and ShowTest is column 7.
        wthSettings.MusicVolume = CfgDS.Tables(0).Rows(0).Item(8)
        wthSettings.ShowTest = CfgDS.Tables(0).Rows(0).Item(7)
        wthSettings.DrawImages = CfgDS.Tables(0).Rows(0).Item(9)
        wthSettings.NoSpeech = CfgDS.Tables(0).Rows(0).Item(10)
        wthSettings.NoDX = CfgDS.Tables(0).Rows(0).Item(11)
        wthSettings.NumberOfRounds = CfgDS.Tables(0).Rows(0).Item(12)
        wthSettings.InfiniteRounds = CfgDS.Tables(0).Rows(0).Item(13)
        ' The Bible file name is taken as stored; nothing here checks that the file exists.
        wthSettings.BibleFilename = CfgDS.Tables(0).Rows(0).Item(14)
        wthSettings.FilterOldWords = CfgDS.Tables(0).Rows(0).Item(15)
        wthSettings.HighlightedVerseFontName = CfgDS.Tables(0).Rows(0).Item(16)
        wthSettings.HighlightedVerseFontSize = CfgDS.Tables(0).Rows(0).Item(17)
        ' Font styles are stored as numbers on first start and as names such as "Italic" by
        ' SaveOptions; Enum.Parse reads both.
        wthSettings.HighlightedVerseFontStyle = [Enum].Parse(GetType(FontStyle), CfgDS.Tables(0).Rows(0).Item(18))
        wthSettings.HighlightedVerseForeColor = CfgDS.Tables(0).Rows(0).Item(19)
        wthSettings.TutorRefFontForeColor = CfgDS.Tables(0).Rows(0).Item(20)
        wthSettings.TutorScriptureFontForeColor = CfgDS.Tables(0).Rows(0).Item(21)
        wthSettings.VerseListForeColor = CfgDS.Tables(0).Rows(0).Item(22)
        wthSettings.VerseListBackColor = CfgDS.Tables(0).Rows(0).Item(23)
        wthSettings.VerseMarkerForeColor = CfgDS.Tables(0).Rows(0).Item(24)
        wthSettings.WindowBackColor = CfgDS.Tables(0).Rows(0).Item(25)
        wthSettings.WindowForeColor = CfgDS.Tables(0).Rows(0).Item(26)
        ' Folder paths are copied as stored, without checks.
        wthSettings.ImagesDir = CfgDS.Tables(0).Rows(0).Item(27)
        wthSettings.MidiFolder = CfgDS.Tables(0).Rows(0).Item(28)
        wthSettings.optionDefaultResolution = CfgDS.Tables(0).Rows(0).Item(29)
        wthSettings.optionCustomResolution = CfgDS.Tables(0).Rows(0).Item(30)
        wthSettings.ResolutionIndex = CfgDS.Tables(0).Rows(0).Item(31)
        wthSettings.TutorRefFontName = CfgDS.Tables(0).Rows(0).Item(32)
        wthSettings.TutorRefFontSize = CfgDS.Tables(0).Rows(0).Item(33)
        ' As with the highlighted verse style, a value Enum.Parse cannot read leaves the previous
        ' style in place.
        wthSettings.TutorRefFontStyle = [Enum].Parse(GetType(FontStyle), CfgDS.Tables(0).Rows(0).Item(34))
        wthSettings.TutorScriptureFontName = CfgDS.Tables(0).Rows(0).Item(35)
        wthSettings.TutorScriptureFontSize = CfgDS.Tables(0).Rows(0).Item(36)
        wthSettings.TutorScriptureFontStyle = [Enum].Parse(GetType(FontStyle), CfgDS.Tables(0).Rows(0).Item(37))
        wthSettings.VerseListFontName = CfgDS.Tables(0).Rows(0).Item(38)
        wthSettings.VerseListFontSize = CfgDS.Tables(0).Rows(0).Item(39)
        wthSettings.VerseListFontStyle = [Enum].Parse(GetType(FontStyle), CfgDS.Tables(0).Rows(0).Item(40))
        wthSettings.VerseMarkerFontName = CfgDS.Tables(0).Rows(0).Item(41)
        wthSettings.VerseMarkerFontSize = CfgDS.Tables(0).Rows(0).Item(42)
        wthSettings.VerseMarkerFontStyle = [Enum].Parse(GetType(FontStyle), CfgDS.Tables(0).Rows(0).Item(43))
        wthSettings.WindowFontName = CfgDS.Tables(0).Rows(0).Item(44)
        wthSettings.WindowFontSize = CfgDS.Tables(0).Rows(0).Item(45)
        ' Columns 46 and 47 are the last read, so a row needs at least 48 columns for every field
        ' to load.
        wthSettings.BackgroundColor = CfgDS.Tables(0).Rows(0).Item(46)
        wthSettings.ShadowColor = CfgDS.Tables(0).Rows(0).Item(47)
    End Sub

End Module
