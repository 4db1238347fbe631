''' <summary>
''' Reads, writes and deletes values in INI files through the Windows private profile functions,
''' exposed as shared methods. Most public methods first check the path and raise a numbered error
''' through OpenError when it is empty or, for reads and deletes, when the file is missing. Writes
''' instead create a missing file in the chosen encoding. Every read ends in the four-argument
''' INIRead, which fills a fixed buffer and trims it to the length the API reports; passing Nothing
''' for the key or section returns a null-separated list of names instead of a value. The Unicode
''' and ANSI write and delete methods differ in which declaration class they call and, for new
''' files, in the encoding used.
''' </summary>
Public Class INIClass
    'A class to quickly write and read from INI formatted files

#Region " INI Helper Functions "

    ''' <summary>
    ''' Codes passed to OpenError, which adds vbObjectError to them; INI_EFound is 2 and INI_ECreate
    ''' is 3 because later members count up from the first.
    ''' </summary>
    Private Enum INIErrors
        INI_EPath = 1
        INI_EFound
        INI_ECreate
    End Enum

#Region "Private API"

    ''' <summary>
    ''' Both classes call the same kernel32 profile functions; the W forms keep characters outside
    ''' the ANSI code page. Only the return buffer is copied back: the other strings go in only, so
    ''' that Nothing reaches the API as a null pointer under Mono too.
    ''' </summary>
    Public Class API_Unicode
        Public Declare Unicode Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringW" (<MarshalAs(UnmanagedType.LPTStr)> ByVal lpApplicationName As String, <MarshalAs(UnmanagedType.LPTStr)> ByVal lpKeyName As String, <MarshalAs(UnmanagedType.LPTStr)> ByVal lpString As String, <MarshalAs(UnmanagedType.LPTStr)> ByVal lpFileName As String) As Int32
        ''' <summary>
        ''' nSize is the buffer length in characters; the API copies at most nSize minus one
        ''' characters plus a terminator, so anything longer arrives truncated.
        ''' </summary>
        Public Declare Unicode Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringW" (<MarshalAs(UnmanagedType.LPTStr)> ByVal lpApplicationName As String, <MarshalAs(UnmanagedType.LPTStr)> ByVal lpKeyName As String, <MarshalAs(UnmanagedType.LPTStr)> ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Int32, <MarshalAs(UnmanagedType.LPTStr)> ByVal lpFileName As String) As Int32
    End Class

    ''' <summary>
    ''' ANSI declarations used by the _Ansi write and delete methods; strings are converted to the
    ''' system code page, so characters it lacks do not survive.
    ''' </summary>
    Public Class API_Ansi
        Public Declare Ansi Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (<MarshalAs(UnmanagedType.LPStr)> ByVal lpApplicationName As String, <MarshalAs(UnmanagedType.LPStr)> ByVal lpKeyName As String, <MarshalAs(UnmanagedType.LPStr)> ByVal lpString As String, <MarshalAs(UnmanagedType.LPStr)> ByVal lpFileName As String) As Int32
        Public Declare Ansi Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (<MarshalAs(UnmanagedType.LPStr)> ByVal lpApplicationName As String, <MarshalAs(UnmanagedType.LPStr)> ByVal lpKeyName As String, <MarshalAs(UnmanagedType.LPStr)> ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Int32, <MarshalAs(UnmanagedType.LPStr)> ByVal lpFileName As String) As Int32
    End Class  'This one is for compatibility

#End Region

#End Region

#Region " Public Helper Functions "

    Public Shared Function INIRead(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String, ByVal DefaultValue As String) As String

        ' 1024 spaces give the API a writable buffer; a value or list of names longer than about
        ' 1023 characters comes back cut short.
        Dim RetrunedString As String = Space(1024)
        ' The return is the count of characters copied without the final terminator; for an absent
        ' key the API copies DefaultValue instead, so a non-empty default still yields a positive
        ' count.
        Dim INIData As Int32 = API_Unicode.GetPrivateProfileString(SectionName, KeyName, DefaultValue, RetrunedString, RetrunedString.Length, INIPath)

        ' A count of zero, from an empty value or from an absent key with an empty default, gives
        ' an empty string.
        If INIData > 0 Then
            ' Substring drops the unused trailing spaces; in a list of names each name keeps its
            ' null terminator, so sections A and B give A, null, B, null with a count of 4.
            INIRead = RetrunedString.Substring(0, INIData)
        Else : INIRead = ""
        End If

    End Function  'INIRead with value

    Public Shared Function INIRead(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String) As String

        ' OpenError always raises, so the read below runs only for a non-empty path to an existing
        ' file, and a missing file is reported instead of silently returning the default.
        If INIPath = "" Then
            OpenError(INIErrors.INI_EPath)
        ElseIf Not IO.File.Exists(INIPath) Then
            OpenError(INIErrors.INI_EFound)
        End If

        Return INIRead(INIPath, SectionName, KeyName, "")

    End Function  'Read INI

    Public Shared Function INIRead(ByVal INIPath As String, ByVal SectionName As String) As String

        If INIPath = "" Then
            OpenError(INIErrors.INI_EPath)
        ElseIf Not IO.File.Exists(INIPath) Then
            OpenError(INIErrors.INI_EFound)
        End If

        ' A Nothing key asks the API for every key name in the section.
        Return INIRead(INIPath, SectionName, Nothing, "")

    End Function  'Read INI

    Public Shared Function INIRead(ByVal INIPath As String) As String

        If INIPath = "" Then
            OpenError(INIErrors.INI_EPath)
        ElseIf Not IO.File.Exists(INIPath) Then
            OpenError(INIErrors.INI_EFound)
        End If

        ' Nothing for both section and key lists the section names in the file.
        Return INIRead(INIPath, Nothing, Nothing, "")

    End Function  'Read INI

    Public Shared Sub INIWrite_Unicode(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String, ByVal TheValue As String)
        'Unicode files can hold all characters needed ...very good for supporting languages with hundreds of characters like Chinese..japanese

        Try
            If INIPath = "" Then
                OpenError(INIErrors.INI_EPath)
                Exit Sub
            End If
            ' A missing file is first created holding only the section header in UTF-16, because
            ' the profile functions keep a file's existing encoding; this lets the W call below
            ' store characters outside the ANSI code page.
            If Not IO.File.Exists(INIPath) Then
                My.Computer.FileSystem.WriteAllText(INIPath, "[" & SectionName & "]", False, System.Text.Encoding.Unicode)  'Create a new Unicode file!
            End If
        Catch ex As Exception
            ' Any failure while creating the file is raised as INI_ECreate, so the write below is
            ' skipped.
            OpenError(INIErrors.INI_ECreate)
        End Try

        ' Adds the section and key if they are missing, otherwise replaces the value.
        API_Unicode.WritePrivateProfileString(SectionName, KeyName, TheValue, INIPath)

    End Sub  'Write unicode INI

    Public Shared Sub INIWrite_Ansi(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String, ByVal TheValue As String)
        'Uses the ANSI encoding for writing, May work for some other languages (untested)...

        Try
            If INIPath = "" Then
                OpenError(INIErrors.INI_EPath)
                Exit Sub
            End If
            If Not IO.File.Exists(INIPath) Then
                ' Seeds the file in Encoding.Default to match the A call below.
                My.Computer.FileSystem.WriteAllText(INIPath, "[" & SectionName & "]", False, System.Text.Encoding.Default)  'Create a new ANSI file!
            End If
        Catch ex As Exception
            OpenError(INIErrors.INI_ECreate)
        End Try

        API_Ansi.WritePrivateProfileString(SectionName, KeyName, TheValue, INIPath)

    End Sub  'Write ANSI INI

    Public Shared Sub INIDelete_Unicode(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String)

        If INIPath = "" Then
            OpenError(INIErrors.INI_EPath)
            Exit Sub
        End If
        ' Unlike the writes, a missing file is an error here and is not created.
        If Not IO.File.Exists(INIPath) Then
            OpenError(INIErrors.INI_EFound)
            Exit Sub
        End If

        ' A Nothing value makes the API remove the key line itself.
        API_Unicode.WritePrivateProfileString(SectionName, KeyName, Nothing, INIPath)

    End Sub  'Delete a Key from INI

    Public Shared Sub INIDelete_Unicode(ByVal INIPath As String, ByVal SectionName As String)

        If INIPath = "" Then
            OpenError(INIErrors.INI_EPath)
            Exit Sub
        End If
        If Not IO.File.Exists(INIPath) Then
            OpenError(INIErrors.INI_EFound)
            Exit Sub
        End If

        ' A Nothing key removes the section header together with all of its keys.
        API_Unicode.WritePrivateProfileString(SectionName, Nothing, Nothing, INIPath)

    End Sub  'Delete a SectionName from INI

    Public Shared Sub INIDelete_Ansi(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String)

        If INIPath = "" Then
            OpenError(INIErrors.INI_EPath)
            Exit Sub
        End If
        If Not IO.File.Exists(INIPath) Then
            OpenError(INIErrors.INI_EFound)
            Exit Sub
        End If

        API_Ansi.WritePrivateProfileString(SectionName, KeyName, Nothing, INIPath)

    End Sub  'Delete a Key from INI

    Public Shared Sub INIDelete_Ansi(ByVal INIPath As String, ByVal SectionName As String)

        If INIPath = "" Then
            OpenError(INIErrors.INI_EPath)
            Exit Sub
        End If
        If Not IO.File.Exists(INIPath) Then
            OpenError(INIErrors.INI_EFound)
            Exit Sub
        End If

        ' A Nothing key removes the whole section.
        API_Ansi.WritePrivateProfileString(SectionName, Nothing, Nothing, INIPath)

    End Sub  'Delete a SectionName from INI

    ''' <summary>
    ''' Returns sample calling code as text; the Replace calls show how the null separators in name
    ''' lists can become pipes for display.
    ''' </summary>
    Public Shared Function HowToUse() As String

        Dim str As New System.Text.StringBuilder

        str.AppendLine("Dim INIPath As String")
        str.AppendLine("Dim SectionName As String")
        str.AppendLine("Dim Key As String")
        str.AppendLine("Dim Value As String")
        str.AppendLine()

        str.AppendLine("INIWrite(INIPath, SectionName, Key, Value) 'write value")
        str.AppendLine()
        str.AppendLine("INIRead(INIPath).Replace(ControlChars.NullChar, ""|""c) 'get all SectionName names")
        str.AppendLine("INIRead(INIPath, SectionName).Replace(ControlChars.NullChar, ""|""c) 'get all keys in section")
        str.AppendLine("INIRead(INIPath, SectionName, Key) 'get value")
        str.AppendLine()

        str.AppendLine("INIDelete(INIPath, SectionName) 'delete section")
        str.AppendLine("INIDelete(INIPath, SectionName, Key) 'delete value")

        Return str.ToString

    End Function  'Shows how to use these functions

    ''' <summary>
    ''' Maps the code to a message and raises it with vbObjectError added, so INI_EPath becomes
    ''' vbObjectError + 1; in VB.NET the raise throws, so control never returns to the caller.
    ''' </summary>
    Private Shared Sub OpenError(ByVal ErroNum As INIErrors)
        Dim errstr As String = ""
        Select Case ErroNum
            Case INIErrors.INI_EPath
                errstr = "File Path was not specified!"
            Case INIErrors.INI_EFound
                errstr = "File does not exists!"
            Case INIErrors.INI_ECreate
                errstr = "File cannot be created!"
        End Select

        Call Err.Raise(ErroNum + vbObjectError, , errstr)
    End Sub
#End Region

End Class
