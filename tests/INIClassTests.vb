''' <summary>
''' Covers INIClass against a fresh file in a new folder per test: the errors for an empty path or a
''' missing file, writing and reading keys back with defaults and truncation, listing sections and
''' keys, and deleting a key and then a section.
''' </summary>
Public Class INIClassTests

    <Fact>
    Public Sub ReadingRaisesForAnEmptyPathAndForAMissingFile()
        ' Each failure is an exception with this exact message, and the missing-file check also
        ' applies to the path-only form of INIRead.
        Assert.Equal("File Path was not specified!", Assert.ThrowsAny(Of Exception)(Function() INIClass.INIRead("", "BatchMediaInfoSupporter", "Key")).Message)
        Dim Missing As String = Path.Combine(NewFolder(), "BatchMediaInfoSupporter.ini")
        Assert.Equal("File does not exists!", Assert.ThrowsAny(Of Exception)(Function() INIClass.INIRead(Missing, "BatchMediaInfoSupporter", "Key")).Message)
        Assert.Equal("File does not exists!", Assert.ThrowsAny(Of Exception)(Function() INIClass.INIRead(Missing)).Message)
    End Sub

    ''' <summary>
    ''' A written key reads back from the Unicode file that INIWrite_Unicode creates, a changed key
    ''' keeps its place, a missing key or section gives the default, and a value longer than the
    ''' buffer is cut to fit it.
    ''' </summary>
    <Fact>
    Public Sub WrittenKeysReadBackAndMissingOnesGiveTheDefault()
        Dim IniFile As String = Path.Combine(NewFolder(), "BatchMediaInfoSupporter.ini")
        INIClass.INIWrite_Unicode(IniFile, "Main", "Mode", "1")
        INIClass.INIWrite_Unicode(IniFile, "Main", "List", "mp3,mkv")
        ' Writing Mode again replaces its value where it stands, so the file still has Mode before
        ' List.
        INIClass.INIWrite_Unicode(IniFile, "Main", "Mode", "4")
        INIClass.INIWrite_Unicode(IniFile, "Other", "Long", New String("x"c, 2000))
        Assert.StartsWith("[Main]" & vbCrLf & "Mode=4" & vbCrLf & "List=mp3,mkv" & vbCrLf & "[Other]" & vbCrLf & "Long=x", File.ReadAllText(IniFile, Text.Encoding.Unicode))
        Assert.Equal("4", INIClass.INIRead(IniFile, "Main", "Mode"))
        ' Section and key names match regardless of case.
        Assert.Equal("mp3,mkv", INIClass.INIRead(IniFile, "main", "LIST"))
        Assert.Equal("none", INIClass.INIRead(IniFile, "Main", "Missing", "none"))
        Assert.Equal("none", INIClass.INIRead(IniFile, "Missing", "Mode", "none"))
        Assert.Equal(New String("x"c, 1023), INIClass.INIRead(IniFile, "Other", "Long"))
    End Sub

    <Fact>
    Public Sub ListsOfSectionsAndKeysAndDeletingAKeyThenASection()
        Dim IniFile As String = Path.Combine(NewFolder(), "BatchMediaInfoSupporter.ini")
        INIClass.INIWrite_Unicode(IniFile, "Main", "Mode", "1")
        INIClass.INIWrite_Unicode(IniFile, "Main", "List", "mp3")
        INIClass.INIWrite_Unicode(IniFile, "Other", "Size", "2")
        ' With only a path INIRead gives the section names, with a section its key names, each
        ' ended by a null character; swapping nulls for bars makes the list easy to compare.
        Assert.Equal("Main|Other|", INIClass.INIRead(IniFile).Replace(ControlChars.NullChar, "|"c))
        Assert.Equal("Mode|List|", INIClass.INIRead(IniFile, "Main").Replace(ControlChars.NullChar, "|"c))
        INIClass.INIDelete_Unicode(IniFile, "Main", "Mode")
        Assert.Equal("List|", INIClass.INIRead(IniFile, "Main").Replace(ControlChars.NullChar, "|"c))
        ' A deleted key reads as an empty string when no default is passed.
        Assert.Equal("", INIClass.INIRead(IniFile, "Main", "Mode"))
        ' Deleting by section alone removes the whole section and leaves the other sections and
        ' their keys in place.
        INIClass.INIDelete_Unicode(IniFile, "Main")
        Assert.Equal("Other|", INIClass.INIRead(IniFile).Replace(ControlChars.NullChar, "|"c))
        Assert.Equal("2", INIClass.INIRead(IniFile, "Other", "Size"))
    End Sub

End Class
