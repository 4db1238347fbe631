''' <summary>
''' Turns byte counts into readable size text for files and folders. GetFolderSize and GetFileSize
''' read a byte count and pass it to FormatSize, which picks the unit from the SizeType thresholds,
''' while the other functions format in one fixed unit.
''' </summary>
Module SizeFunctions

    Public Function GetFolderSize(ByVal FolderPath As String) As String
        ' Folder size is read through the late-bound Scripting.FileSystemObject COM object.
        Dim FSO As Object = CreateObject("Scripting.FileSystemObject")
        Dim FolderObj As Object = FSO.GetFolder(FolderPath)
        Dim SizeInBytes As Long = CLng(FolderObj.Size)
        FolderObj = Nothing
        FSO = Nothing
        Return FormatSize(SizeInBytes)
    End Function

    Public Function GetFileSize(ByVal FilePath As String) As String
        Dim FInfo As New System.IO.FileInfo(FilePath)
        Dim SizeInBytes As Long = FInfo.Length
        Return FormatSize(SizeInBytes)
    End Function

    Public Enum SizeType As Long '//Logic Symbolic for Bytes:
        Bytes = 1
        KiloBytes = 1024 '//1024 * Bytes
        MegaBytes = 1024 * 1024 '//1024 * KBs
        GigaBytes = 1024 * 1024 * 1024 '//1024 * MBs
        ''' <summary>
        ''' The 1024L literal makes the product Long, because with only Integer operands 1024^4
        ''' would overflow.
        ''' </summary>
        Terabytes = 1024L * 1024 * 1024 * 1024 '//1024 * GBs

    End Enum

    Public Function FormatSize(ByVal fileSize As Double) As String
        If fileSize < SizeType.KiloBytes Then '//less than 1Kilobyte
            Return String.Format("( {0:N0} Bytes )", fileSize)
        ElseIf fileSize < SizeType.MegaBytes Then '//less than 1 Megabyte
            ' N0 rounds, so 1536 bytes show as "( 2 KB )".
            Return String.Format("( {0:N0} KB )", fileSize / SizeType.KiloBytes)
        ElseIf fileSize < SizeType.GigaBytes Then '//less than 1 Gigabyte
            Dim ClearSizeString As String = "( {0:N0} MB )"
            ' A comma group separator in the MB text means 1000 MB or more, and such sizes switch
            ' to GB: 1,073,000,000 bytes is "1,023 MB" and returns "( 1.00 GB )".
            Dim TestRegex As New System.Text.RegularExpressions.Regex("( \d+,\d+\s+MB )", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            If TestRegex.IsMatch(String.Format(ClearSizeString, fileSize / SizeType.MegaBytes)) = True Then
                Return String.Format("( {0:N2} GB )", (fileSize / SizeType.MegaBytes) / 1024)
            Else
                ' Below 1000 MB the text is returned in MB without commas.
                Return String.Format("( {0:N0} MB )", fileSize / SizeType.MegaBytes).Replace(",", "")
            End If
        ElseIf fileSize < SizeType.Terabytes Then '//less than 1 Terabyte
            Return String.Format("( {0:N2} GB )", fileSize / SizeType.GigaBytes)
        Else '//more than 1 Terabyte
            Return String.Format("( {0:N2} TB )", fileSize / SizeType.Terabytes)
        End If
    End Function

    Public Function FormatSize2Byte(ByVal fileSize As Double) As String
        Return String.Format("{0:N0} Bytes", fileSize)
    End Function

    Public Function FormatSize2KB(ByVal fileSize As Double) As String
        Return String.Format("{0:N0} KB", fileSize / SizeType.KiloBytes)
    End Function

    Public Function FormatSize2MB(ByVal fileSize As Double) As String
        Return String.Format("{0:N0} MB", fileSize / SizeType.MegaBytes)
    End Function

    ''' <summary>
    ''' Gives whole gigabytes only, unlike the two decimals in FormatSizes.
    ''' </summary>
    Public Function FormatSize2GB(ByVal fileSize As Double) As String
        Return String.Format("{0:N0} GB", fileSize / SizeType.GigaBytes)
    End Function

    ''' <summary>
    ''' Formats in the unit the caller picks instead of the fitting one: MB drops group commas, and
    ''' GB and TB keep two decimals.
    ''' </summary>
    Public Function FormatSizes(ByVal fileSize As Double, ByVal SType As SizeType) As String
        Select Case SType
            Case SizeType.Bytes
                Return String.Format("{0:N0} Bytes", fileSize)
            Case SizeType.KiloBytes
                Return String.Format("{0:N0} KB", fileSize / SizeType.KiloBytes)
            Case SizeType.MegaBytes
                Dim ClearSizeString As String = String.Format("{0:N0} MB", fileSize / SizeType.MegaBytes)
                Return ClearSizeString.Replace(",", "")
            Case SizeType.GigaBytes
                Return String.Format("{0:N2} GB", fileSize / SizeType.GigaBytes)
            Case SizeType.Terabytes
                Return String.Format("{0:N2} TB", fileSize / SizeType.Terabytes)
            ' A SizeType variable can hold any Long, so values outside the named members fall back
            ' to bytes.
            Case Else
                Return String.Format("{0:N0} Bytes", fileSize)
        End Select
    End Function

End Module
