Public Class INIClassTests

    <Fact>
    Public Sub ReadingRaisesForAnEmptyPathAndForAMissingFile()
        Assert.Equal("File Path was not specified!", Assert.ThrowsAny(Of Exception)(Function() INIClass.INIRead("", "BatchMediaInfoSupporter", "Key")).Message)
        Dim Missing As String = Path.Combine(NewFolder(), "BatchMediaInfoSupporter.ini")
        Assert.Equal("File does not exists!", Assert.ThrowsAny(Of Exception)(Function() INIClass.INIRead(Missing, "BatchMediaInfoSupporter", "Key")).Message)
        Assert.Equal("File does not exists!", Assert.ThrowsAny(Of Exception)(Function() INIClass.INIRead(Missing)).Message)
    End Sub

End Class
