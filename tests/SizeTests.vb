Imports System.Globalization
Imports System.Threading

Public Class SizeTests

    Public Sub New()
        ' Invariant culture fixes the separators to "," for groups and "." for decimals, whatever
        ' the machine's culture.
        Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
    End Sub

    Private Function FolderWithSubfolder() As String
        Dim Folder As String = NewFolder()
        Directory.CreateDirectory(Path.Combine(Folder, "sub"))
        ' 1024 bytes here and 2048 in the subfolder total 3072 bytes, which is 3 KB only if the
        ' subfolder is counted.
        File.WriteAllBytes(Path.Combine(Folder, "a.bin"), New Byte(1023) {})
        File.WriteAllBytes(Path.Combine(Folder, "sub", "b.bin"), New Byte(2047) {})
        Return Folder
    End Function

    <Fact>
    Public Sub FolderSizeCountsTheFilesOfItsSubfolders()
        Dim Folder As String = FolderWithSubfolder()
        Assert.Equal("3 KB", New BatchMediaInfoSupporter().GetFolderSize(Folder))
        ' SizeFunctions returns the same size wrapped in "( " and " )".
        Assert.Equal("( 3 KB )", SizeFunctions.GetFolderSize(Folder))
    End Sub

    <Fact>
    Public Sub FileSizeIsFormatted()
        Dim FilePath As String = Path.Combine(FolderWithSubfolder(), "sub", "b.bin")
        Assert.Equal("2 KB", New BatchMediaInfoSupporter().GetFileSize(FilePath))
        Assert.Equal("( 2 KB )", SizeFunctions.GetFileSize(FilePath))
    End Sub

    <Fact>
    Public Sub FormatSizePicksTheUnitAndSwitchesToGigabytesAtAThousandMegabytes()
        Dim Form As New BatchMediaInfoSupporter()
        ' 1000 MB is 1,048,576,000 bytes; divided by 1,073,741,824 that is about 0.977, shown as
        ' 0.98 GB. 999 MB stays in megabytes.
        Dim Cases As New Dictionary(Of Double, String) From {
            {500, "500 Byte"}, {2048, "2 KB"}, {5 * 1048576.0, "5 MB"}, {999 * 1048576.0, "999 MB"},
            {1000 * 1048576.0, "0.98 GB"}, {1.5 * 1073741824.0, "1.50 GB"}, {2 * 1099511627776.0, "2.00 TB"}}
        For Each Size As KeyValuePair(Of Double, String) In Cases
            Assert.Equal(Size.Value, Form.FormatSize(Size.Key))
            ' SizeFunctions writes the plural "Bytes" where the form writes "Byte".
            Assert.Equal("( " & Size.Value.Replace(" Byte", " Bytes") & " )", SizeFunctions.FormatSize(Size.Key))
        Next
    End Sub

    <Fact>
    Public Sub FormatSizesWritesEachSizeType()
        ' 3 TB is 3,298,534,883,328 bytes, so each unit below is this total divided by a power of
        ' 1024.
        Dim Bytes As Double = 3 * 1099511627776.0
        Assert.Equal("3,298,534,883,328 Bytes", FormatSizes(Bytes, SizeType.Bytes))
        Assert.Equal("3,221,225,472 KB", FormatSizes(Bytes, SizeType.KiloBytes))
        ' The megabyte form has no group separators, unlike the other units.
        Assert.Equal("3145728 MB", FormatSizes(Bytes, SizeType.MegaBytes))
        Assert.Equal("3,072.00 GB", FormatSizes(Bytes, SizeType.GigaBytes))
        Assert.Equal("3.00 TB", FormatSizes(Bytes, SizeType.Terabytes))
        ' A value outside the named SizeType members falls back to the bytes form.
        Assert.Equal("3,298,534,883,328 Bytes", FormatSizes(Bytes, CType(7, SizeType)))
    End Sub

End Class
