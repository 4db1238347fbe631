' Fills and maintains the media list view and runs the form's startup sequence. Each scanned file
' becomes a row through UpdateListview, which also asks FixExtensions whether the file's extension
' fits the detected container and colours the row to match. Column checkboxes hide a column by
' setting its width to 0 and restore it at a fixed width, and AutoResizeColumns then refits the
' visible columns. On Load, the executable name, the library file and SHA-512 digests of both are
' checked before settings are read from the INI file in the application directory, and a failed
' check shows a fatal dialog and ends the process. After the form is shown, the readme and license
' text files are written, and the license dialog opens unless a stored acceptance is found.
Imports System.IO
Imports System.Text
Imports System.Security.Cryptography

Partial Public Class BatchMediaInfoSupporter
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds one row whose item text is the file name (column 0). Subitems follow in a fixed order,
    ''' so columns 1 to 10 line up with the checkbox handlers below. Column 11 holds the full path
    ''' and column 12 the media type or an unknown-length note. Column 13 appears only when the
    ''' extension check reports a mismatch.
    ''' </summary>
    Sub UpdateListview(ByVal Filepath As String, ByVal Format As String, ByVal Codec As String, ByVal Duration As String, ByVal BitRate As String, _
                       ByVal FrameSize As String, ByVal FrameRate As String, ByVal AspectRatio As String, ByVal Channel As String, ByVal SamplingRate As String, ByVal FileSize As String, ByVal mType As String)

        Dim NewItem As ListViewItem = ListView1.Items.Add(System.IO.Path.GetFileName(Filepath))
        NewItem.SubItems.Add(Format)
        NewItem.SubItems.Add(Codec)
        NewItem.SubItems.Add(Duration)
        NewItem.SubItems.Add(BitRate)
        NewItem.SubItems.Add(FrameSize)
        NewItem.SubItems.Add(FrameRate)
        NewItem.SubItems.Add(AspectRatio)
        NewItem.SubItems.Add(Channel)
        NewItem.SubItems.Add(SamplingRate)
        NewItem.SubItems.Add(FileSize)
        NewItem.SubItems.Add(Filepath)
        ' Red marks a file whose media type came back as "UNKNOWN". In that case column 12 shows
        ' the format with a note instead of the type.
        If mType = "UNKNOWN" Then
            NewItem.ForeColor = Color.Red
            NewItem.SubItems.Add(Format & " - Unknown Media Length!")
        Else
            NewItem.SubItems.Add(mType)
        End If

        ' FixExtensions returns Nothing when the extension fits or the format is not listed, and
        ' in VB Nothing compares equal to "", so no column is added and the colour stays. A
        ' mismatch sets orange, which replaces red when both apply.
        If FixExtensions(Filepath, Format) <> "" Then
            NewItem.SubItems.Add(FixExtensions(Filepath, Format))
            NewItem.ForeColor = Color.Orange
        End If


    End Sub
    ''' <summary>
    ''' Opens the file with the MediaInfo wrapper and compares its lower-cased, dot-less extension
    ''' with the extensions allowed for the given format name. For example, format "Matroska" with
    ''' "Movie.AVI" gives "avi", which is neither "mkv" nor "m2ts", so a three-line status naming
    ''' "AVI" and the allowed "MKV\M2TS" is returned. Format names must match the Case labels
    ''' exactly, character for character.
    ''' </summary>
    Public Function FixExtensions(ByVal FilePath As String, ByVal MediaFormat As String) As String
        Dim VideoFormatInfo, FormatProfile, Extension As String
        Dim MI As New mediainfo
        MI.Open(FilePath)
        VideoFormatInfo = MI.Get_(mediainfo.StreamKind.Visual, 0, "Format/Info", mediainfo.InfoKind.Text, mediainfo.InfoKind.Name)
        FormatProfile = MI.Get_(mediainfo.StreamKind.General, 0, "Format_Profile", mediainfo.InfoKind.Text, mediainfo.InfoKind.Name)
        ' GetExtension keeps the leading dot, which is stripped here. A file with no extension
        ' yields "", and that fails the check for every listed format.
        Extension = System.IO.Path.GetExtension(FilePath).Replace(".", "").ToLower()
        Select Case MediaFormat
            Case "AVI - Audio Video Interleave"
                If Extension <> "avi" Then
                    Return "Status = Incorrect Extension!" & vbNewLine & "Detected = " & Extension.ToUpper() & vbNewLine & "Must be =  AVI"
                End If
            Case "Matroska"
                If Extension <> "mkv" AndAlso Extension <> "m2ts" Then
                    Return "Status = Incorrect Extension!" & vbNewLine & "Detected = " & Extension.ToUpper() & vbNewLine & "Can be one of these = MKV\M2TS"
                End If
            Case "MPEG-4"
                If Extension <> "mp4" AndAlso Extension <> "3gp" AndAlso Extension <> "mpeg" AndAlso Extension <> "m4a" Then
                    Return "Status = Incorrect Extension!" & vbNewLine & "Detected = " & Extension.ToUpper() & vbNewLine & "Can be one of these = MP4\3GP\MPEG\M4A"
                End If
            Case "Flash Video"
                If Extension <> "flv" Then
                    Return "Status = Incorrect Extension!" & vbNewLine & "Detected = " & Extension.ToUpper() & vbNewLine & "Must be = FLV"
                End If
            Case "WebM"
                If Extension <> "webm" Then
                    Return "Status = Incorrect Extension!" & vbNewLine & "Detected = " & Extension.ToUpper() & vbNewLine & "Must be = WEBM"
                End If
            Case "MPEG-PS"
                If Extension <> "mpg" Then
                    Return "Status = Incorrect Extension!" & vbNewLine & "Detected = " & Extension.ToUpper() & vbNewLine & "Must be = MPG"
                End If
            Case "QuickTime - Original Apple specifications"
                If Extension <> "mov" Then
                    Return "Status = Incorrect Extension!" & vbNewLine & "Detected = " & Extension.ToUpper() & vbNewLine & "Must be = MOV"
                End If
            Case "MPEG-TS"
                If Extension <> "ts" Then
                    Return "Status = Incorrect Extension!" & vbNewLine & "Detected = " & Extension.ToUpper() & vbNewLine & "Must be = TS"
                End If
            Case "DPG - Nintendo DS"
                If Extension <> "dpg" Then
                    Return "Status = Incorrect Extension!" & vbNewLine & "Detected = " & Extension.ToUpper() & vbNewLine & "Must be = DPG"
                End If
            Case "BDAV - Blu-ray Video"
                If Extension <> "m2ts" Then
                    Return "Status = Incorrect Extension!" & vbNewLine & "Detected = " & Extension.ToUpper() & vbNewLine & "Must be = M2TS"
                End If
            Case "Windows Media"
                If Extension <> "wmv" Then
                    Return "Status = Incorrect Extension!" & vbNewLine & "Detected = " & Extension.ToUpper() & vbNewLine & "Must be = WMV"
                End If
            Case "ShockWave"
                If Extension <> "swf" Then
                    Return "Status = Incorrect Extension!" & vbNewLine & "Detected = " & Extension.ToUpper() & vbNewLine & "Must be = SWF"
                End If
            Case "MPEG-4"
                If Extension <> "m4a" Then
                    Return "Status = Incorrect Extension!" & vbNewLine & "Detected = " & Extension.ToUpper() & vbNewLine & "Must be = M4A"
                End If
            Case "OGG"
                If Extension <> "ogg" Then
                    Return "Status = Incorrect Extension!" & vbNewLine & "Detected = " & Extension.ToUpper() & vbNewLine & "Must be = OGG"
                End If
            Case "ADTS - Audio Data Transport Stream"
                If Extension <> "aac" Then
                    Return "Status = Incorrect Extension!" & vbNewLine & "Detected = " & Extension.ToUpper() & vbNewLine & "Must be = AAC"
                End If
            Case "FLAC - Free Lossless Audio Codec"
                If Extension <> "flac" Then
                    Return "Status = Incorrect Extension!" & vbNewLine & "Detected = " & Extension.ToUpper() & vbNewLine & "Must be = FLAC"
                End If
            Case "MPEG Audio"
                If Extension <> "mp3" Then
                    Return "Status = Incorrect Extension!" & vbNewLine & "Detected = " & Extension.ToUpper() & vbNewLine & "Must be = MP3"
                End If
            Case "Wave"
                If Extension <> "wav" Then
                    Return "Status = Incorrect Extension!" & vbNewLine & "Detected = " & Extension.ToUpper() & vbNewLine & "Must be = WAV"
                End If
        End Select
        ' Reached when the extension is accepted or the format has no Case, meaning there is
        ' nothing to report.
        Return Nothing
    End Function
    ''' <summary>
    ''' Runs only when the option is ticked and rows exist. Width -2 tells the ListView to size a
    ''' column to fit both its header and its contents. Columns at width 0 are skipped, so columns
    ''' hidden by the checkboxes below stay hidden.
    ''' </summary>
    Public Sub AutoResizeColumns()
        If CheckBox_AutoResize.Checked AndAlso ListView1.Items.Count > 0 Then
            For i As Integer = 0 To ListView1.Columns.Count - 1
                If ListView1.Columns(i).Width <> 0 Then
                    ListView1.Columns(i).Width = -2
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Each of these handlers hides its column with width 0 and shows it again at a fixed width
    ''' (150 for format, 100 for the rest), then refits if auto-resize is on. Indexes 1 to 10 must
    ''' stay in step with the subitem order in UpdateListview.
    ''' </summary>
    Private Sub CheckBox_Format_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Format.CheckedChanged
        If CheckBox_Format.Checked = False Then
            ListView1.Columns(1).Width = 0
        Else
            ListView1.Columns(1).Width = 150
        End If
        AutoResizeColumns()
    End Sub
    Private Sub CheckBox_Codec_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Codec.CheckedChanged
        If CheckBox_Codec.Checked = False Then
            ListView1.Columns(2).Width = 0
        Else
            ListView1.Columns(2).Width = 100
        End If
        AutoResizeColumns()
    End Sub
    Private Sub CheckBox_Duration_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Duration.CheckedChanged
        If CheckBox_Duration.Checked = False Then
            ListView1.Columns(3).Width = 0
        Else
            ListView1.Columns(3).Width = 100
        End If
        AutoResizeColumns()
    End Sub
    Private Sub CheckBox_Bitrate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Bitrate.CheckedChanged
        If CheckBox_Bitrate.Checked = False Then
            ListView1.Columns(4).Width = 0
        Else
            ListView1.Columns(4).Width = 100
        End If
        AutoResizeColumns()
    End Sub
    Private Sub CheckBox_FrameSize_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_FrameSize.CheckedChanged
        If CheckBox_FrameSize.Checked = False Then
            ListView1.Columns(5).Width = 0
        Else
            ListView1.Columns(5).Width = 100
        End If
        AutoResizeColumns()
    End Sub
    Private Sub CheckBox_FrameRate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_FrameRate.CheckedChanged
        If CheckBox_FrameRate.Checked = False Then
            ListView1.Columns(6).Width = 0
        Else
            ListView1.Columns(6).Width = 100
        End If
        AutoResizeColumns()
    End Sub
    Private Sub CheckBox_AspectRatio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_AspectRatio.CheckedChanged
        If CheckBox_AspectRatio.Checked = False Then
            ListView1.Columns(7).Width = 0
        Else
            ListView1.Columns(7).Width = 100
        End If
        AutoResizeColumns()
    End Sub
    Private Sub CheckBox_Channel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Channel.CheckedChanged
        If CheckBox_Channel.Checked = False Then
            ListView1.Columns(8).Width = 0
        Else
            ListView1.Columns(8).Width = 100
        End If
        AutoResizeColumns()
    End Sub
    Private Sub CheckBox_SampleRate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_SampleRate.CheckedChanged
        If CheckBox_SampleRate.Checked = False Then
            ListView1.Columns(9).Width = 0
        Else
            ListView1.Columns(9).Width = 100
        End If
        AutoResizeColumns()
    End Sub
    Private Sub CheckBox_FileSize_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_FileSize.CheckedChanged
        If CheckBox_FileSize.Checked = False Then
            ListView1.Columns(10).Width = 0
        Else
            ListView1.Columns(10).Width = 100
        End If
        AutoResizeColumns()
    End Sub
    ''' <summary>
    ''' Checks at startup that the running executable has its expected file name and that the
    ''' library sits next to it. Each failure sets FatalError, shows the same critical message and
    ''' closes the form. It then ends the process with End, so no later startup step runs.
    ''' </summary>
    Private Sub GetName()
        Try

            ' Only the file name part is compared, so the folder can be anywhere, but the
            ' executable must keep exactly this name.
            Dim application_name As String = System.IO.Path.GetFileName(Application.ExecutablePath)
            If application_name <> "BatchMediaInfoSupporter.exe" Then
                FatalError = True
                MsgBox("Failed to start Batch Media Info Supporter!" & vbNewLine & "Please Re-download Batch Media Info Supporter and try it again!", MsgBoxStyle.Critical, "Fatal Error!")
                Me.Close()
                End
            End If
            ' Looked for in the application directory, whatever the working directory is.
            If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\BatchMediaInfoSupporter.dll") = False Then
                FatalError = True
                MsgBox("Failed to start Batch Media Info Supporter!" & vbNewLine & "Please Re-download Batch Media Info Supporter and try it again!", MsgBoxStyle.Critical, "Fatal Error!")
                Me.Close()
                End
            End If

        Catch ex As Exception
            'if can't read executable it's pretty bad, show critical dialog and close
            FatalError = True
            MsgBox("Failed to start Batch Media Info Supporter!" & vbNewLine & "Please Re-download Batch Media Info Supporter and try it again!", MsgBoxStyle.Critical, "Fatal Error!")
            Me.Close()
            End
        End Try
    End Sub
    ''' <summary>
    ''' Compares two SHA-512 digests in the form produced by getHex. The executable's digest is
    ''' checked against text read from the .dat file in the application directory, and the library's
    ''' against the constant below. A mismatch, a missing .dat file or any read error leads to the
    ''' fatal message and End.
    ''' </summary>
    Private Sub GetHash()
        Try
            Dim Hash1 As String = My.Computer.FileSystem.ReadAllText(My.Application.Info.DirectoryPath & "\BatchMediaInfoSupporter.dat")
            Dim SHA As String
            SHA = getSHA512Hash(My.Application.Info.DirectoryPath & "\BatchMediaInfoSupporter.exe")
            Dim tmp As String
            tmp = getHex(SHA)
            ' A plain string comparison is used, so the .dat text must match exactly, with the
            ' same case and no trailing newline or spaces.
            If tmp <> Hash1 Then
                FatalError = True
                MsgBox("Failed to start Batch Media Info Supporter!" & vbNewLine & "Please Re-download Batch Media Info Supporter and try it again!", MsgBoxStyle.Critical, "Fatal Error!")
                Me.Close()
                End
            End If

            Dim Hash2 As String
            Hash2 = "320300300310660380610640330390660620640660320620370380370640650660300340660300650360350330610370660360360390390310610330330310300610310650620370630620630620360660640370310360390380610660310650640300330620610650360620620390300310660620300360660350620390300380660650360310330360610350300650360380300380390330650360650330390370620640340380650320610350360340650370320330650340390390300640"
            Dim SHA2 As String
            SHA2 = getSHA512Hash(My.Application.Info.DirectoryPath & "\BatchMediaInfoSupporter.dll")
            Dim tmp2 As String
            tmp2 = getHex(SHA2)
            If tmp2 <> Hash2 Then
                FatalError = True
                MsgBox("Failed to start Batch Media Info Supporter!" & vbNewLine & "Please Re-download Batch Media Info Supporter and try it again!", MsgBoxStyle.Critical, "Fatal Error!")
                Me.Close()
                End
            End If
        Catch ex As Exception
            FatalError = True
            MsgBox("Failed to start Batch Media Info Supporter!" & vbNewLine & "Please Re-download Batch Media Info Supporter and try it again!", MsgBoxStyle.Critical, "Fatal Error!")
            Me.Close()
            End
        End Try

    End Sub
    ''' <summary>
    ''' Hashes the file at the given path with SHA-512 and returns the 64 digest bytes as 128
    ''' lowercase hex characters, two per byte from "x2". The stream is opened read-only with read
    ''' sharing, so other readers of the same file are not locked out.
    ''' </summary>
    Public Function getSHA512Hash(ByVal input As String) As String
        Dim file As New FileStream(input, FileMode.Open, FileAccess.Read, FileShare.Read)
        Dim retVal As Byte() = SHA512.Create().ComputeHash(file)
        file.Close()
        Dim sb As New StringBuilder()
        For i As Integer = 0 To retVal.Length - 1
            sb.Append(retVal(i).ToString("x2"))
        Next i
        Return sb.ToString()

    End Function

    ''' <summary>
    ''' Hex-encodes the UTF-16 little-endian bytes of the string with VB's Hex, which writes
    ''' uppercase and drops leading zeros. For "f" the bytes are 0x66 and 0x00, giving "66" then
    ''' "0", so "660". Each ASCII character therefore becomes three characters, and a 128-character
    ''' digest from getSHA512Hash becomes 384. The stored values compared in GetHash must use this
    ''' same encoding.
    ''' </summary>
    Private Function getHex(ByVal str As String) As String
        Dim encoder As New UnicodeEncoding()
        Dim result As New StringBuilder()
        For Each j As Byte In encoder.GetBytes(str)
            result.Append(Hex(j))
        Next
        Return result.ToString()

    End Function

    ''' <summary>
    ''' Writes the embedded readme and license resources into the application directory, overwriting
    ''' any existing copies on each run. Failures such as a read-only folder are ignored unless
    ''' DEBUG is set.
    ''' </summary>
    Private Sub ExportFiles()
        Try
            Dim ReadMe As String = My.Resources.Readme
            My.Computer.FileSystem.WriteAllText(My.Application.Info.DirectoryPath & "\Readme.txt", ReadMe, False)
            Dim Lic As String = My.Resources.License
            My.Computer.FileSystem.WriteAllText(My.Application.Info.DirectoryPath & "\License.txt", Lic, False)
        Catch ex As Exception
            If DEBUG = True Then MsgBox(ex.Message, MsgBoxStyle.Critical, "Error!")
        End Try
    End Sub
    ''' <summary>
    ''' Runs the startup checks first, so a failed check ends the process before any settings or UI
    ''' work happens. Under On Error Resume Next, an error in any later statement skips only that
    ''' statement.
    ''' </summary>
    Private Sub BatchMediaInfoSupporter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error Resume Next
        GetName()
        GetHash()
        'Load combobox items
        'Combobox_DragDrop
        ComboBox_DragDrop.SelectedIndex = 0
        'Combobox_SaveAs
        ComboBox_SaveMediaType.SelectedIndex = 0
        'Combobox_SaveOutput
        ComboBox_SaveOutput.SelectedIndex = 0

        ' The combo boxes were set to index 0 just before this call. If a stored index can't be
        ' read or applied, the first entry stays selected.
        LoadSettings()
        'FadeIn
        Me.DoubleBuffered = True
        ' The fade-in timer raises the opacity step by step in FadeInForm until it reaches 1.
        Timer_FadeIn.Enabled = True
        Me.DoubleBuffered = False
        ' Applies the Explorer visual style to the list view. It then sets only the double-buffer
        ' extended style bit (mask and value are both that bit) to cut flicker on redraw.
        VistaThemes.SetWindowTheme(ListView1.Handle, "explorer", Nothing)
        VistaThemes.SendMessage(ListView1.Handle, VistaThemes.LVM_SETEXTENDEDLISTVIEWSTYLE, VistaThemes.LVS_EX.LVS_EX_DOUBLEBUFFER, VistaThemes.LVS_EX.LVS_EX_DOUBLEBUFFER)
    End Sub
    ''' <summary>
    ''' Reads control states from the INI file's "BatchMediaInfoSupporter" section, keyed by each
    ''' control's Name, so renaming a control loses its stored setting. Setting a column checkbox
    ''' here raises its CheckedChanged handler, which then applies the column width.
    ''' </summary>
    Public Sub LoadSettings()
        ' With On Error Resume Next, a failing line is simply skipped. For example, an empty
        ' stored value can't convert to the Integer that SelectedIndex needs, so that combo box
        ' keeps the index 0 set in the Load handler. An out-of-range index is skipped the same
        ' way.
        On Error Resume Next
        Dim iniFilePath As String = My.Application.Info.DirectoryPath & "\BatchMediaInfoSupporter.ini"
        'Load checkbox setting
        LoadCheckState(CheckBox_IncludeSubfolders, "BatchMediaInfoSupporter")
        'ListView columns
        LoadCheckState(CheckBox_Format, "BatchMediaInfoSupporter")
        LoadCheckState(CheckBox_Codec, "BatchMediaInfoSupporter")
        LoadCheckState(CheckBox_Duration, "BatchMediaInfoSupporter")
        LoadCheckState(CheckBox_Bitrate, "BatchMediaInfoSupporter")
        LoadCheckState(CheckBox_FrameSize, "BatchMediaInfoSupporter")
        LoadCheckState(CheckBox_FrameRate, "BatchMediaInfoSupporter")
        LoadCheckState(CheckBox_AspectRatio, "BatchMediaInfoSupporter")
        LoadCheckState(CheckBox_FileSize, "BatchMediaInfoSupporter")
        LoadCheckState(CheckBox_Channel, "BatchMediaInfoSupporter")
        LoadCheckState(CheckBox_SampleRate, "BatchMediaInfoSupporter")
        LoadCheckState(CheckBox_AutoResize, "BatchMediaInfoSupporter")
        LoadCheckState(CheckBox_SaveToEachFile, "BatchMediaInfoSupporter")
        'Load textbox setting
        TextBox_Extensions.Text = IniClass.INIRead(iniFilePath, "BatchMediaInfoSupporter", TextBox_Extensions.Name)
        'Combobox_DragDrop
        ComboBox_DragDrop.SelectedIndex = IniClass.INIRead(iniFilePath, "BatchMediaInfoSupporter", ComboBox_DragDrop.Name)
        'Combobox_SaveAs
        ComboBox_SaveMediaType.SelectedIndex = IniClass.INIRead(iniFilePath, "BatchMediaInfoSupporter", ComboBox_SaveMediaType.Name)
        'Combobox_SaveOutput
        ComboBox_SaveOutput.SelectedIndex = IniClass.INIRead(iniFilePath, "BatchMediaInfoSupporter", ComboBox_SaveOutput.Name)
    End Sub
    ''' <summary>
    ''' Turns the stored text into a Boolean through VB's implicit conversion: "True" and "False"
    ''' parse directly, and numbers count as true when non-zero. Any other text, or a read error,
    ''' throws into the Catch, which returns False and leaves the checkbox as it was. Assigning
    ''' Checked raises CheckedChanged only when the value actually changes.
    ''' </summary>
    Public Function LoadCheckState(ByVal ChkBox As CheckBox, ByVal INISection As String) As Boolean

        Dim iniFilePath As String = My.Application.Info.DirectoryPath & "\BatchMediaInfoSupporter.ini"
        Try
            Dim text As String = IniClass.INIRead(iniFilePath, INISection, ChkBox.Name)
            If text Then
                ChkBox.Checked = True
            Else
                ChkBox.Checked = False
            End If

            Return ChkBox.Checked

        Catch ef As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Replaces the textbox content only when the stored text holds something other than spaces, so
    ''' an empty entry leaves the current text in place. It returns the resulting text. If the read
    ''' value is Nothing, Trim throws and Nothing is returned.
    ''' </summary>
    Public Function LoadTextState(ByVal TxtBox As TextBox, ByVal INISection As String) As String
        Try
            Dim iniFilePath As String = My.Application.Info.DirectoryPath & "\BatchMediaInfoSupporter.ini"
            Dim text As String
            text = IniClass.INIRead(iniFilePath, INISection, TxtBox.Name)

            If text.Trim(" "c) <> "" Then
                TxtBox.Text = text
            End If
            Return TxtBox.Text
        Catch ef As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Uses the same conversion and fallback as LoadCheckState, applied to a radio button. Checking
    ''' one radio button unchecks the others in the same container.
    ''' </summary>
    Public Function LoadRadioCheckState(ByVal RadButton As RadioButton, ByVal INISection As String) As Boolean
        Try

            Dim iniFilePath As String = My.Application.Info.DirectoryPath & "\BatchMediaInfoSupporter.ini"
            Dim text As String = IniClass.INIRead(iniFilePath, INISection, RadButton.Name)
            If text Then
                RadButton.Checked = True
            Else
                RadButton.Checked = False
            End If
            Return RadButton.Checked
        Catch ef As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Runs after the form first appears, so the license dialog opens above the visible main
    ''' window.
    ''' </summary>
    Private Sub BatchMediaInfoSupporter_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ExportFiles()
        LoadLic()
    End Sub
    ''' <summary>
    ''' Looks for a stored acceptance in the user's application data folder. The file must contain
    ''' exactly "Accepted"; any other content, or a missing file, opens the license dialog. If
    ''' checking or reading throws, the folder is created instead and no dialog is shown.
    ''' </summary>
    Sub LoadLic()
        StoreSettingsPath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\BatchMediaInfoSupporter\BatchMediaInfoSupporter.lic"
        Try
            If My.Computer.FileSystem.FileExists(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\BatchMediaInfoSupporter\BatchMediaInfoSupporter.lic") = True Then

                Dim license As String = My.Computer.FileSystem.ReadAllText(StoreSettingsPath)
                If license <> "Accepted" Then
                    My.Forms.ReadmeLic.StartPosition = FormStartPosition.CenterScreen
                    ReadLic()
                End If
            Else
                My.Forms.ReadmeLic.StartPosition = FormStartPosition.CenterScreen
                ReadLic()
            End If

        Catch ex As Exception
            My.Computer.FileSystem.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\BatchMediaInfoSupporter")
        End Try
    End Sub
    ''' <summary>
    ''' Fills the shared ReadmeLic form with the license text and switches it to accept mode. The
    ''' Accept button is shown and enabled, and the OK button is relabelled "Decline". ShowDialog
    ''' blocks here until that form is closed.
    ''' </summary>
    Sub ReadLic()
        Dim sb As New StringBuilder()
        sb.AppendLine("Batch Media Info Supporter (BMIS) Copyright (c) 2012 EVNEFEN")
        sb.AppendLine("")
        sb.AppendLine("PLEASE READ THIS DOCUMENT CAREFULLY BEFORE USING THE SOFTWARE:")
        sb.AppendLine("")
        sb.AppendLine("This software is released as freeware. You can freely use and distribute")
        sb.AppendLine("exact copies of it without bundle it in your softwares.")
        sb.AppendLine("If you distribute this software, you must include all files in the distribution package without any modification! including the readme.txt")
        sb.AppendLine("")
        sb.AppendLine("This software is provided ""AS IS"" without any warranty, either expressed")
        sb.AppendLine("or implied, including, but not limited to, the implied warranties of")
        sb.AppendLine("merchantability and fitness for a particular purpose. The author will not")
        sb.AppendLine("be liable for any special, incidental, consequential or indirect damages")
        sb.AppendLine("due to loss of data or any other reason.")
        sb.AppendLine("")
        sb.AppendLine("This Software is licensed to you without charge for use only upon the terms")
        sb.AppendLine("of this licence, and EVNEFEN reserves all rights not expressly granted to you")
        sb.AppendLine("EVNEFEN retains ownership of all copies of the Software.")
        sb.AppendLine("")
        sb.AppendLine("THE INSTALLATION AND THE USAGE OF THIS SOFTWARE MEAN THE ACCEPTANCE OF THESE")
        sb.AppendLine("TERMS AND CONDITIONS OF THE LICENSE.")
        sb.AppendLine("")
        My.Forms.ReadmeLic.Label_ReadMeLic.Text = sb.ToString()
        My.Forms.ReadmeLic.Button_Accept.Enabled = True
        My.Forms.ReadmeLic.Button_Accept.Visible = True
        My.Forms.ReadmeLic.Button_OK.Text = "Decline"
        My.Forms.ReadmeLic.Text = "License"
        My.Forms.ReadmeLic.ShowDialog()
    End Sub
    ''' <summary>
    ''' Each tick adds one opacity step through FadeInForm.
    ''' </summary>
    Private Sub Timer_FadeIn_Tick(sender As Object, e As EventArgs) Handles Timer_FadeIn.Tick
        FadeInForm(Me)
    End Sub

    Sub FadeInForm(ByVal frm As Form)

        ' Set form opacity point at .05 each time tick is called
        frm.Opacity = 0.05 + frm.Opacity
        ' The Opacity property clamps values above 1 to 1, so even with floating-point drift the
        ' sum lands exactly on 1 and this test stops the timer. Starting from 0, that takes about
        ' 20 ticks.
        If frm.Opacity = 1 Then
            Timer_FadeIn.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Restores the default comma-separated extension list, written without dots.
    ''' </summary>
    Private Sub Button_Default_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Default.Click
        TextBox_Extensions.Text = "3g2,3gp,asf,avi,dpg,flv,mkv,mov,mp4,mpg,mpeg,ogm,rm,wmv,aac,ac3,acm,amr,amr,flac,m2ts,m4a,mka,mp2,mp3,mpa,ogg,ra,ts,wav,webm,wma"
    End Sub

    ''' <summary>
    ''' Sorting state lives in m_SortingColumn and in a two-character prefix, "▲ " or "▼ ", on that
    ''' column's header text. Clicking the same column flips the order, and clicking any other
    ''' column starts ascending. For example, a first click on Codec gives "▲ Codec" ascending. A
    ''' second click sees the "▲ " prefix, strips it with Substring(2) and shows "▼ Codec"
    ''' descending.
    ''' </summary>
    Private Sub ListView1_ColumnClick(ByVal sender As Object, _
            ByVal e As ColumnClickEventArgs) Handles ListView1.ColumnClick

        ' Get the new sorting column.
        Dim new_sorting_column As ColumnHeader = ListView1.Columns(e.Column)

        ' Figure out the new sorting order.
        Dim sort_order As System.Windows.Forms.SortOrder
        ' m_SortingColumn is Nothing only before the first click. After that, the old header
        ' always carries a prefix, so removing two characters restores its original text.
        If m_SortingColumn Is Nothing Then
            ' New column. Sort ascending.
            sort_order = SortOrder.Ascending
        Else
            ' See if this is the same column.
            If new_sorting_column.Equals(m_SortingColumn) Then
                ' Same column. Switch the sort order.
                If m_SortingColumn.Text.StartsWith("▲ ") Then
                    sort_order = SortOrder.Descending
                Else
                    sort_order = SortOrder.Ascending
                End If
            Else
                ' New column. Sort ascending.
                sort_order = SortOrder.Ascending
            End If

            ' Remove the old sort indicator.
            m_SortingColumn.Text = m_SortingColumn.Text.Substring(2)
        End If

        ' Display the new sort order.
        m_SortingColumn = new_sorting_column
        If sort_order = SortOrder.Ascending Then
            m_SortingColumn.Text = "▲ " & m_SortingColumn.Text
        Else
            m_SortingColumn.Text = "▼ " & m_SortingColumn.Text
        End If

        ' Create a comparer.
        ListView1.ListViewItemSorter = New ListViewComparer( _
            e.Column, sort_order)

        ' Sort.
        ListView1.Sort()
    End Sub
End Class
