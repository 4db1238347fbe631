' Builds the file list for a batch media inspection form and classifies each file as audio, video
' or unknown from its media stream properties. Dropped paths are either filtered at once into
' DroppedList by the selected file-type mode, or, with subfolders included, placed unfiltered into
' SearchList; either way the drop ends by starting BackgroundWorker_AddingFiles. ProcessDirectory
' and ProcessFile apply the same extension filter while walking folders. GetMediaInfo adds one row
' through UpdateListview and raises the shared counters mAudio, mVideo, mValid and mInValid, which
' the Delete key lowers again and the status line reports. Escape sets IsCancel, which the folder
' walk and GetMediaInfo check so they stop early.
Imports System.IO
Imports System.Text.RegularExpressions

Partial Public Class BatchMediaInfoSupporter
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Catches keys before the focused control does: Ctrl+A selects every row, Delete removes the
    ''' selected rows after confirmation, and Escape requests cancellation. Because of On Error
    ''' Resume Next, a failing statement is skipped and the next one runs.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        On Error Resume Next
        ' keyData holds the modifier flags together with the key, so this matches exactly Ctrl+A;
        ' Ctrl+Shift+A carries an extra flag and falls through to the base handler.
        If keyData = Keys.Control + Keys.A Then
            For i As Integer = 0 To ListView1.Items.Count - 1
                ListView1.Items(i).Selected = True
            Next
        ElseIf keyData = Keys.Delete Then
            ' Rows and counters are changed only while BackgroundWorker_GettingMediaInfos is idle;
            ' otherwise Delete does nothing here.
            If BackgroundWorker_GettingMediaInfos.IsBusy = False Then
                If MsgBox("Remove selected files from the list?", MsgBoxStyle.YesNo, "Confirmation") = MsgBoxResult.Yes Then
                    For Each itm As ListViewItem In ListView1.SelectedItems
                        ' The tag in subitem 12 decides which counters drop, mirroring
                        ' GetMediaInfo: AUDIO and VIDEO rows also count as valid, UNKNOWN rows
                        ' count only as invalid, and a row with any other tag leaves every counter
                        ' unchanged.
                        If itm.SubItems.Item(12).Text = "AUDIO" Then
                            mAudio = mAudio - 1
                            mValid = mValid - 1
                        ElseIf itm.SubItems.Item(12).Text = "VIDEO" Then
                            mVideo = mVideo - 1
                            mValid = mValid - 1
                        ElseIf itm.SubItems.Item(12).Text = "UNKNOWN" Then
                            mInValid = mInValid - 1
                        End If
                        ListView1.Items.Remove(itm)
                        TextBox_Info.Text = String.Format("[ Done ]  -  Overall: ({0})  -  Audios: ({1}) Videos: ({2})  -  Known Format: ({3}) UnKnown Format: ({4})", ListView1.Items.Count, mAudio, mVideo, mValid, mInValid)
                    Next
                    ' Once the last row is gone, the form returns to its start state: both helper
                    ' lists are emptied, all counters are zeroed, the cancel flag is cleared and
                    ' saving is disabled.
                    If ListView1.Items.Count = 0 Then
                        Button_SaveAs.Enabled = False
                        ListView1.Items.Clear()
                        DroppedList.Items.Clear()
                        SearchList.Items.Clear()
                        mAudio = 0
                        mVideo = 0
                        mValid = 0
                        mInValid = 0
                        IsCancel = False
                        TextBox_Info.Text = "..."
                    End If
                End If
            End If
        ElseIf keyData = Keys.Escape Then
            ' The flag is set before the worker is asked to stop, because ProcessDirectory and
            ' GetMediaInfo read IsCancel directly rather than the worker's cancellation state.
            IsCancel = True
            TextBox_Info.Text = "Cancelling is in Progress... ( Please wait )"
            BackgroundWorker_GettingMediaInfos.CancelAsync()
        Else
            Return MyBase.ProcessCmdKey(msg, keyData)
        End If
        ' Keys handled above are still passed to the base handler, so the focused control also
        ' receives them.
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
    ''' <summary>
    ''' Only file drops get the Copy effect; any other data keeps the default effect of None, so no
    ''' drop follows for it.
    ''' </summary>
    Private Sub ListView1_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs) Handles ListView1.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub
    ''' <summary>
    ''' FindItemWithText with includeSubItems True and start index 0 does a prefix search over every
    ''' row and subitem from the top, so "C:\Mus" matches a row whose path starts with it. An empty
    ''' search string, no match or any error gives False.
    ''' </summary>
    Public Function FindMySpecificStringInListView(ByVal searchString As String) As Boolean
        On Error Resume Next
        FindMySpecificStringInListView = False
        If searchString <> String.Empty Then
            Dim FoundItem As ListViewItem = ListView1.FindItemWithText(searchString, True, 0)
            If Not FoundItem Is Nothing Then
                FindMySpecificStringInListView = True
            Else
                FindMySpecificStringInListView = False
            End If
        End If
    End Function
    ''' <summary>
    ''' A drop is accepted only when both workers are idle, since RunWorkerAsync on a busy worker
    ''' throws; otherwise the user is told to wait and nothing changes.
    ''' </summary>
    Private Sub ListView1_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles ListView1.DragDrop
        Try
            If BackgroundWorker_GettingMediaInfos.IsBusy = False AndAlso BackgroundWorker_AddingFiles.IsBusy = False Then
                GroupBox_DragDrop.Enabled = False
                IsCancel = False
                Button_SaveAs.Enabled = False
                Button_Clear.Enabled = False
                DroppedList.Items.Clear()
                SearchList.Items.Clear()
                TextBox_Info.Text = "[ Esc to Cancel ] Locating files... ( Please wait )"
                ' Without subfolders, each dropped entry must be an existing file. The first true
                ' mode flag wins, in the order AudiosVideos, AudiosOnly, VideosOnly, AllFiles,
                ' OnlyTheseExt. A dropped folder fails File.Exists and has no ";" in it, so it
                ' adds nothing in this mode.
                If IncludeSubFolders = False Then
                    For Each file As String In e.Data.GetData(DataFormats.FileDrop)
                        If System.IO.File.Exists(file) Then
                            If AudiosVideos Then
                                For Each ext As String In SupportedMediaFiles.Split(","c)
                                    ' The extension is lowercased and stripped of its dot before
                                    ' comparison, so "Song.MP3" gives "mp3" and matches a list
                                    ' entry "mp3" or "MP3". The Contains check keeps a path from
                                    ' being listed twice, even when the same path is dropped
                                    ' again.
                                    If Path.GetExtension(file).ToLower().Replace(".", "") = ext.ToLower AndAlso Not DroppedList.Items.Contains(file) Then
                                        DroppedList.Items.Add(file)
                                        TextBox_Info.Text = file
                                    End If
                                Next
                            ElseIf AudiosOnly Then
                                For Each ext As String In SupportedAudios.Split(","c)
                                    If Path.GetExtension(file).ToLower().Replace(".", "") = ext.ToLower AndAlso Not DroppedList.Items.Contains(file) Then
                                        DroppedList.Items.Add(file)
                                        TextBox_Info.Text = file
                                    End If
                                Next
                            ElseIf VideosOnly Then
                                For Each ext As String In SupportedVideos.Split(","c)
                                    If Path.GetExtension(file).ToLower().Replace(".", "") = ext.ToLower AndAlso Not DroppedList.Items.Contains(file) Then
                                        DroppedList.Items.Add(file)
                                        TextBox_Info.Text = file
                                    End If
                                Next
                            ElseIf AllFiles Then
                                If Not DroppedList.Items.Contains(file) Then
                                    DroppedList.Items.Add(file)
                                    TextBox_Info.Text = file
                                End If
                            ElseIf OnlyTheseExt Then
                                ' Only spaces at the two ends of the whole text are trimmed; each
                                ' comma-separated entry is then compared exactly as written, apart
                                ' from being lowercased.
                                For Each ext As String In TextBox_Extensions.Text.Trim(" "c).Split(","c)
                                    If Path.GetExtension(file).ToLower().Replace(".", "") = ext.ToLower AndAlso Not DroppedList.Items.Contains(file) Then
                                        DroppedList.Items.Add(file)
                                        TextBox_Info.Text = file
                                    End If
                                Next
                            End If
                        Else
                            ' An entry that is not an existing file is split on ";" so that one
                            ' entry can carry several paths. "C:\a.mp3;C:\b.mp4" yields two
                            ' candidates, each checked for existence and filtered by the same mode
                            ' rules as above.
                            For Each sp As String In file.Split(";"c)
                                If sp <> "" Then
                                    If System.IO.File.Exists(sp) Then
                                        If AudiosVideos Then
                                            For Each ext As String In SupportedMediaFiles.Split(","c)
                                                If Path.GetExtension(sp).ToLower().Replace(".", "") = ext.ToLower AndAlso Not DroppedList.Items.Contains(sp) Then
                                                    DroppedList.Items.Add(sp)
                                                    TextBox_Info.Text = sp
                                                End If
                                            Next
                                        ElseIf AudiosOnly Then
                                            For Each ext As String In SupportedAudios.Split(","c)
                                                If Path.GetExtension(sp).ToLower().Replace(".", "") = ext.ToLower AndAlso Not DroppedList.Items.Contains(sp) Then
                                                    DroppedList.Items.Add(sp)
                                                    TextBox_Info.Text = sp
                                                End If
                                            Next
                                        ElseIf VideosOnly Then
                                            For Each ext As String In SupportedVideos.Split(","c)
                                                If Path.GetExtension(sp).ToLower().Replace(".", "") = ext.ToLower AndAlso Not DroppedList.Items.Contains(sp) Then
                                                    DroppedList.Items.Add(sp)
                                                    TextBox_Info.Text = sp
                                                End If
                                            Next
                                        ElseIf AllFiles Then
                                            If Not DroppedList.Items.Contains(sp) Then
                                                DroppedList.Items.Add(sp)
                                                TextBox_Info.Text = sp
                                            End If
                                        ElseIf OnlyTheseExt Then
                                            For Each ext As String In TextBox_Extensions.Text.Trim(" "c).Split(","c)
                                                If Path.GetExtension(sp).ToLower().Replace(".", "") = ext.ToLower AndAlso Not DroppedList.Items.Contains(sp) Then
                                                    DroppedList.Items.Add(sp)
                                                    TextBox_Info.Text = sp
                                                End If
                                            Next
                                        End If
                                    End If
                                End If
                            Next
                        End If
                    Next
                    ' Skips the SearchList step, so both branches meet at the point where the
                    ' adding worker is started.
                    GoTo fast
                End If
                ' With subfolders included, every raw dropped entry, file or folder, goes into
                ' SearchList with no existence check and no extension filter at this point.
                For Each file As String In e.Data.GetData(DataFormats.FileDrop)
                    SearchList.Items.Add(file)
                Next
fast:
                BackgroundWorker_AddingFiles.RunWorkerAsync()
            Else
                MsgBox("Please wait until the current operation is complete.", MsgBoxStyle.Information, "Confirmation")
            End If
        Catch ex As Exception
            ' Errors are shown only when DEBUG is True and are otherwise swallowed.
            If DEBUG = True Then MsgBox(ex.Message, MsgBoxStyle.MsgBoxSetForeground)
        End Try
    End Sub
    ''' <summary>
    ''' Processes the files of a folder first, then walks into each subfolder depth-first. An
    ''' exception inside a subfolder is swallowed so its sibling folders are still scanned, while a
    ''' failure listing the top folder itself reaches the caller. IsCancel is checked only after a
    ''' whole subfolder has returned, so the files already being walked in that folder are finished
    ''' first.
    ''' </summary>
    Sub ProcessDirectory(ByVal targetDirectory As String)
        Dim fileEntries As String() = Directory.GetFiles(targetDirectory)
        For Each fileName As String In fileEntries
            ProcessFile(fileName)
        Next
        Dim subdirectoryEntries As String() = Directory.GetDirectories(targetDirectory)
        For Each subdirectory As String In subdirectoryEntries
            Try
                ProcessDirectory(subdirectory)
                If IsCancel = True Then
                    Exit For
                End If
            Catch ex As Exception
            End Try
        Next
    End Sub
    ''' <summary>
    ''' Applies the same mode order and extension rules as the drop handler. The status line shows
    ''' the running count plus the drive root and file name: for "D:\Music\Rock\a.mp3" as the fifth
    ''' item it reads "( 5 ) - ( D:\...\a.mp3 )".
    ''' </summary>
    Sub ProcessFile(ByVal path As String)
        If AudiosVideos Then
            For Each ext As String In SupportedMediaFiles.Split(","c)
                If System.IO.Path.GetExtension(path).ToLower().Replace(".", "") = ext.ToLower AndAlso Not DroppedList.Items.Contains(path) Then
                    DroppedList.Items.Add(path)
                    TextBox_Info.Text = "[ Esc to Cancel ] Locating files... ( " & DroppedList.Items.Count & " ) - ( " & System.IO.Path.GetPathRoot(path) & "...\" & System.IO.Path.GetFileName(path) & " )"
                End If
            Next
        ElseIf AudiosOnly Then
            For Each ext As String In SupportedAudios.Split(","c)
                If System.IO.Path.GetExtension(path).ToLower().Replace(".", "") = ext.ToLower AndAlso Not DroppedList.Items.Contains(path) Then
                    DroppedList.Items.Add(path)
                    TextBox_Info.Text = "[ Esc to Cancel ] Locating files... ( " & DroppedList.Items.Count & " ) - ( " & System.IO.Path.GetPathRoot(path) & "...\" & System.IO.Path.GetFileName(path) & " )"
                End If
            Next
        ElseIf VideosOnly Then
            For Each ext As String In SupportedVideos.Split(","c)
                If System.IO.Path.GetExtension(path).ToLower().Replace(".", "") = ext.ToLower AndAlso Not DroppedList.Items.Contains(path) Then
                    DroppedList.Items.Add(path)
                    TextBox_Info.Text = "[ Esc to Cancel ] Locating files... ( " & DroppedList.Items.Count & " ) - ( " & System.IO.Path.GetPathRoot(path) & "...\" & System.IO.Path.GetFileName(path) & " )"
                End If
            Next
        ElseIf AllFiles Then
            If Not DroppedList.Items.Contains(path) Then
                DroppedList.Items.Add(path)
                TextBox_Info.Text = "[ Esc to Cancel ] Locating files... ( " & DroppedList.Items.Count & " ) - ( " & System.IO.Path.GetPathRoot(path) & "...\" & System.IO.Path.GetFileName(path) & " )"
            End If
        ElseIf OnlyTheseExt Then
            For Each ext As String In TextBox_Extensions.Text.Trim(" "c).Split(","c)
                If System.IO.Path.GetExtension(path).ToLower().Replace(".", "") = ext.ToLower AndAlso Not DroppedList.Items.Contains(path) Then
                    DroppedList.Items.Add(path)
                    TextBox_Info.Text = "[ Esc to Cancel ] Locating files... ( " & DroppedList.Items.Count & " ) - ( " & System.IO.Path.GetPathRoot(path) & "...\" & System.IO.Path.GetFileName(path) & " )"
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Splitting the literal on commas yields nine single characters: backslash, slash, colon,
    ''' pipe, asterisk, question mark, the two angle brackets and a double quote. The result is True
    ''' as soon as one of them occurs, so "a:b" gives True. Because the comma is the separator, a
    ''' comma in str is never flagged.
    ''' </summary>
    Public Function UnAllowedCharacters(ByVal str As String) As Boolean
        Dim WINDOWS_FILE_PATH As String = "\,/,:,|,*,?,<,>,"""
        For Each s As String In WINDOWS_FILE_PATH.Split(","c)
            If str.Contains(s) Then
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Uses the late-bound COM Scripting.FileSystemObject, whose Folder.Size counts the bytes in
    ''' all subfolders too. There is no declared return type, so the formatted string is returned as
    ''' Object. A folder that cannot be opened raises an error to the caller.
    ''' </summary>
    Public Function GetFolderSize(ByVal FolderPath As String)
        Dim Bytes As Long
        Dim oFolder As Object
        With CreateObject("Scripting.FileSystemObject")
            oFolder = .GetFolder(FolderPath)
            Bytes = oFolder.Size
            oFolder = Nothing
        End With
        Return FormatSize(Bytes)
    End Function
    ''' <summary>
    ''' FileInfo.Length throws for a missing file, and that exception reaches the caller.
    ''' </summary>
    Public Function GetFileSize(ByVal FilePath As String) As String
        Dim oFileInfo As New System.IO.FileInfo(FilePath)
        Dim Bytes As Long = oFileInfo.Length
        Return FormatSize(Bytes)
    End Function
    ''' <summary>
    ''' Picks a unit by comparing against powers of 1024 and formats it with current-culture group
    ''' separators. Below 1024 the value is shown in bytes, below 1024² in whole KB, below 1024³ in
    ''' MB, below 1024⁴ in GB, and anything larger in TB.
    ''' </summary>
    Public Function FormatSize(ByVal fileSize As Double) As String
        If fileSize < 1024 Then
            Return String.Format("{0:N0} Byte", fileSize)
        ElseIf fileSize < (1024 * 1024) Then
            Return String.Format("{0:N0} KB", fileSize / 1024)
        ElseIf fileSize < (1024 * 1024 * 1024) Then
            ' A whole-MB value of 1,000 or more gets a comma group separator under a culture that
            ' uses commas, so the pattern matches and the value is shown in GB. For 1,060,000,000
            ' bytes, 1010.9 MB formats as "1,011 MB", which matches and becomes 1010.9 / 1024,
            ' shown as "0.99 GB". Under a culture that uses another group separator the pattern
            ' does not match.
            Dim Regex_MB_etc = New Regex("\d+,\d+\s+MB", RegexOptions.IgnoreCase)
            Dim StrTest As String = String.Format("{0:N0} MB", fileSize / (1024 * 1024))
            If Regex_MB_etc.IsMatch(StrTest) Then
                Return String.Format("{0:N2} GB", fileSize / (1024 * 1024) / 1024)
            Else
                Return String.Format("{0:N0} MB", fileSize / (1024 * 1024)).Replace(",", "")
            End If
        ElseIf fileSize < (1024.0! * 1024 * 1024 * 1024) Then
            Return String.Format("{0:N2} GB", fileSize / (1024 * 1024 * 1024))
        Else
            Return String.Format("{0:N2} TB", fileSize / (1024.0! * 1024 * 1024 * 1024))
        End If
    End Function
    ''' <summary>
    ''' Sorts a file into one of three cases. It is audio when it has an audio format but no video
    ''' frame rate and no display aspect ratio. Otherwise it is video when it has a video format or
    ''' its general format is ShockWave. Anything else is unknown. Each case raises its counters
    ''' before the fields are read, so a failing read still counts the file.
    ''' </summary>
    Public Sub GetMediaInfo(ByVal filepath As String)
        On Error Resume Next
        ' After cancellation no row is added and no counter changes; only the status text is
        ' updated.
        If IsCancel = False Then
            Dim MI As New mediainfo
            MI.Open(filepath)
            Dim audioFormat As String = MI.Get_(mediainfo.StreamKind.Audio, 0, "Format", mediainfo.InfoKind.Text, mediainfo.InfoKind.Name)
            ' A file with both an audio and a video stream fails one of the checks below and falls
            ' through to the video branch.
            If audioFormat.Trim(" "c) <> "" Then
                Dim visualFrameRate As String = MI.Get_(mediainfo.StreamKind.Visual, 0, "FrameRate", mediainfo.InfoKind.Text, mediainfo.InfoKind.Name)
                If visualFrameRate.Trim(" "c) = "" Then
                    Dim visualAspectRatio As String = MI.Get_(mediainfo.StreamKind.Visual, 0, "DisplayAspectRatio", mediainfo.InfoKind.Text, mediainfo.InfoKind.Name)
                    If visualAspectRatio.Trim(" "c) = "" Then
                        mAudio += 1 : mValid += 1
                        Dim mAudioformatandinfo As String = MI.Get_(mediainfo.StreamKind.General, 0, "Format", mediainfo.InfoKind.Text, mediainfo.InfoKind.Name)
                        Dim mAudioformat2andinfo As String = MI.Get_(mediainfo.StreamKind.General, 0, "Format/Info", mediainfo.InfoKind.Text, mediainfo.InfoKind.Name)
                        Dim mAudioCodec As String = MI.Get_(mediainfo.StreamKind.Audio, 0, "Codec", mediainfo.InfoKind.Text, mediainfo.InfoKind.Name)
                        ' Keeps the first eight characters of the duration text, so "00:03:25.120"
                        ' becomes "00:03:25". A shorter or empty value makes Substring throw, and
                        ' On Error Resume Next then skips the assignment.
                        Dim mAudioDurarion As String = MI.Get_(mediainfo.StreamKind.General, 0, "Duration/String3", mediainfo.InfoKind.Text, mediainfo.InfoKind.Name).Substring(0, 8)
                        ' The raw BitRate, in bits per second, is shown in whole Kbps. An empty
                        ' value throws and leaves the column empty.
                        Dim mAudioBitRate As String = CLng(MI.Get_(mediainfo.StreamKind.General, 0, "BitRate", mediainfo.InfoKind.Text, mediainfo.InfoKind.Name)) \ 1000 & " Kbps"
                        Dim mAudioChannel As String = MI.Get_(mediainfo.StreamKind.Audio, 0, "Channel(s)/String", mediainfo.InfoKind.Text, mediainfo.InfoKind.Name)
                        Dim mAudioSampling As String = MI.Get_(mediainfo.StreamKind.Audio, 0, "SamplingRate/String", mediainfo.InfoKind.Text, mediainfo.InfoKind.Name)
                        Dim mAudioFileSize As String = MI.Get_(mediainfo.StreamKind.General, 0, "FileSize/String", mediainfo.InfoKind.Text, mediainfo.InfoKind.Name)
                        If mAudioformat2andinfo.Trim(" "c) <> "" Then
                            ' The "♫" marks fill the resolution, frame-rate and aspect-ratio
                            ' columns, which an audio row has no value for; with a Format/Info
                            ' value, the format column reads "format - info".
                            UpdateListview(filepath, mAudioformatandinfo & " - " & mAudioformat2andinfo, mAudioCodec, mAudioDurarion, mAudioBitRate, "♫", "♫", "♫", mAudioChannel, mAudioSampling, mAudioFileSize, "AUDIO")
                        Else
                            UpdateListview(filepath, mAudioformatandinfo, mAudioCodec, mAudioDurarion, mAudioBitRate, "♫", "♫", "♫", mAudioChannel, mAudioSampling, mAudioFileSize, "AUDIO")
                        End If
                        ' Returning here keeps an audio file from also being tested as video.
                        Return
                    End If
                End If
            End If

            Dim visualFormat As String = MI.Get_(mediainfo.StreamKind.Visual, 0, "Format", mediainfo.InfoKind.Text, mediainfo.InfoKind.Name)
            If visualFormat.Trim(" "c) <> "" Then
                mVideo += 1 : mValid += 1
                Dim mVideoformatandinfo As String = MI.Get_(mediainfo.StreamKind.General, 0, "Format", mediainfo.InfoKind.Text, mediainfo.InfoKind.Name)
                Dim mVideoformat2andinfo As String = MI.Get_(mediainfo.StreamKind.General, 0, "Format/Info", mediainfo.InfoKind.Text, mediainfo.InfoKind.Name)
                Dim mVideoCodec As String = MI.Get_(mediainfo.StreamKind.Visual, 0, "Codec", mediainfo.InfoKind.Text, mediainfo.InfoKind.Name)
                Dim mVideoDurarion As String = MI.Get_(mediainfo.StreamKind.General, 0, "Duration/String3", mediainfo.InfoKind.Text, mediainfo.InfoKind.Name).Substring(0, 8)
                ' Integer division truncates, so a BitRate of "1411200" gives "1411 Kbps".
                Dim mVideoBitRate As String = CLng(MI.Get_(mediainfo.StreamKind.General, 0, "BitRate", mediainfo.InfoKind.Text, mediainfo.InfoKind.Name)) \ 1000 & " Kbps"
                ' Width or height may be empty. An empty width and height give " x ", and a width
                ' alone gives "1920 x "; both are cleared below, but a height alone (" x 1080") is
                ' kept.
                Dim mVideoSizeX_Y As String = MI.Get_(mediainfo.StreamKind.Visual, 0, "Width", mediainfo.InfoKind.Text, mediainfo.InfoKind.Name) & " x " & MI.Get_(mediainfo.StreamKind.Visual, 0, "Height", mediainfo.InfoKind.Text, mediainfo.InfoKind.Name)
                Dim mVideoFPS As String = MI.Get_(mediainfo.StreamKind.Visual, 0, "FrameRate/String", mediainfo.InfoKind.Text, mediainfo.InfoKind.Name)
                Dim mVideoFrameRate_Mode_String As String = MI.Get_(mediainfo.StreamKind.Visual, 0, "FrameRate_Mode/String", mediainfo.InfoKind.Text, mediainfo.InfoKind.Name)
                Dim mVideoDisplayAspectRatio_String As String = MI.Get_(mediainfo.StreamKind.Visual, 0, "DisplayAspectRatio/String", mediainfo.InfoKind.Text, mediainfo.InfoKind.Name)
                Dim mVideoAudioChannel As String = MI.Get_(mediainfo.StreamKind.Audio, 0, "Channel(s)/String", mediainfo.InfoKind.Text, mediainfo.InfoKind.Name)
                Dim mVideoAudioSampling As String = MI.Get_(mediainfo.StreamKind.Audio, 0, "SamplingRate/String", mediainfo.InfoKind.Text, mediainfo.InfoKind.Name)
                Dim mVideoFileSize As String = MI.Get_(mediainfo.StreamKind.General, 0, "FileSize/String", mediainfo.InfoKind.Text, mediainfo.InfoKind.Name)
                If mVideoSizeX_Y.EndsWith(" x ") Then mVideoSizeX_Y = "" ' empty resolution.
                ' When the frame-rate text is empty, the frame-rate mode string is shown in that
                ' column instead.
                If mVideoFPS.Trim(" "c) = "" Then mVideoFPS = mVideoFrameRate_Mode_String
                If mVideoformat2andinfo.Trim(" "c) <> "" Then
                    UpdateListview(filepath, mVideoformatandinfo & " - " & mVideoformat2andinfo, mVideoCodec, mVideoDurarion, mVideoBitRate, mVideoSizeX_Y, mVideoFPS, mVideoDisplayAspectRatio_String, mVideoAudioChannel, mVideoAudioSampling, mVideoFileSize, "VIDEO")
                Else
                    UpdateListview(filepath, mVideoformatandinfo, mVideoCodec, mVideoDurarion, mVideoBitRate, mVideoSizeX_Y, mVideoFPS, mVideoDisplayAspectRatio_String, mVideoAudioChannel, mVideoAudioSampling, mVideoFileSize, "VIDEO")
                End If
            ElseIf MI.Get_(mediainfo.StreamKind.General, 0, "Format", mediainfo.InfoKind.Text, mediainfo.InfoKind.Name).Trim(" "c) = "ShockWave" Then
                mVideo += 1 : mValid += 1
                Dim swfformat As String = MI.Get_(mediainfo.StreamKind.General, 0, "Format", mediainfo.InfoKind.Text, mediainfo.InfoKind.Name)
                Dim swfformat2 As String = MI.Get_(mediainfo.StreamKind.Text, 0, "Format", mediainfo.InfoKind.Text, mediainfo.InfoKind.Name)
                Dim swfDurarion As String = MI.Get_(mediainfo.StreamKind.General, 0, "Duration/String3", mediainfo.InfoKind.Text, mediainfo.InfoKind.Name).Substring(0, 8)
                Dim swfBitRate As String = CLng(MI.Get_(mediainfo.StreamKind.General, 0, "BitRate", mediainfo.InfoKind.Text, mediainfo.InfoKind.Name)) \ 1000 & " Kbps"
                Dim swfFileSize As String = MI.Get_(mediainfo.StreamKind.General, 0, "FileSize/String", mediainfo.InfoKind.Text, mediainfo.InfoKind.Name)
                If swfformat2.Trim(" "c) <> "" Then
                    UpdateListview(filepath, swfformat & " - " & swfformat2, "", "", "", "", "", "", "", "", "", "VIDEO")
                Else
                    UpdateListview(filepath, swfformat, "", "", "", "", "", "", "", "", "", "VIDEO")
                End If
            Else
                mInValid += 1
                Dim generalFormat As String = MI.Get_(mediainfo.StreamKind.General, 0, "Format", mediainfo.InfoKind.Text, mediainfo.InfoKind.Name)
                ' With no general format, the row shows the uppercased extension followed by "!",
                ' so "clip.xyz" is listed as "XYZ!"; otherwise the general format itself is shown
                ' with the UNKNOWN tag.
                If String.IsNullOrEmpty(generalFormat) Then
                    If generalFormat.Trim(" "c) = "" Then
                        UpdateListview(filepath, Path.GetExtension(filepath).Replace(".", "").ToUpper & "!", "", "", "", "", "", "", "", "", "", "UNKNOWN")
                        Return
                    End If
                End If
                UpdateListview(filepath, generalFormat, "", "", "", "", "", "", "", "", "", "UNKNOWN")
                Return
            End If
        Else
            TextBox_Info.Text = "Cancelling is in Progress... ( Please wait )"
        End If
    End Sub
End Class
