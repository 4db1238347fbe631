' Builds and manages the form's list of media files. One background worker sorts dropped paths
' from SearchList into DroppedList, using the chosen type mode. When it completes, it starts a
' second worker that calls GetMediaInfo on each queued path that FindMySpecificStringInListView
' reports as absent. The counters mAudio, mVideo, mValid and mInValid and the IsCancel flag are
' shared by the workers, the summary text, the done dialog, the remove and clear commands and the
' closing check. ListView1 rows keep the full path in sub-item 11 and a type tag in sub-item 12,
' and orange or red fore colors mark problem files for the summary and the text report.
Imports System.EventArgs
Imports System.Console
Imports System.Windows.Forms.Application
Imports Microsoft.Win32
Imports System.Text
Imports System.IO
Imports System.Threading.Thread
Imports System.Diagnostics.Process
Imports System.ComponentModel

Partial Public Class BatchMediaInfoSupporter
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sorts the list by the clicked column and shows the direction as a two-character prefix ("▲ "
    ''' or "▼ ") on that column's header. m_SortingColumn remembers the header that currently
    ''' carries the prefix. The result is always Nothing.
    ''' </summary>
    Public Function SortColumns(ByVal ColumnsNumbers As Integer, ByVal ListViewControl As ListView) As Object
        Dim Column As ColumnHeader = ListViewControl.Columns(ColumnsNumbers)
        Dim NewSortingOrder As SortOrder

        ' On the first sort nothing carries a prefix yet, so the sort starts ascending and no text
        ' is stripped.
        If (m_SortingColumn Is Nothing) Then
            NewSortingOrder = SortOrder.Ascending
        Else

            ' A repeated click on the same column flips the direction, which is read back from the
            ' header prefix. For example, "▲ Name" becomes "▼ Name". Clicking a different column
            ' always restarts at ascending.
            If (Column.Equals(m_SortingColumn)) Then

                If (m_SortingColumn.Text.StartsWith("▲ ")) Then
                    NewSortingOrder = SortOrder.Descending
                Else
                    NewSortingOrder = SortOrder.Ascending
                End If

            Else
                NewSortingOrder = SortOrder.Ascending
            End If

            ' Removes the old two-character prefix before a new one is added, so a header never
            ' collects several arrows. This relies on the earlier sort having added exactly two
            ' characters.
            m_SortingColumn.Text = m_SortingColumn.Text.Substring(2)
        End If

        m_SortingColumn = Column

        If (NewSortingOrder = SortOrder.Ascending) Then
            m_SortingColumn.Text = "▲ " & m_SortingColumn.Text
        Else
            m_SortingColumn.Text = "▼ " & m_SortingColumn.Text
        End If

        ' The comparer gets the column index and direction, and Sort() then reorders the items
        ' right away.
        ListViewControl.ListViewItemSorter = New ListViewComparer(ColumnsNumbers, NewSortingOrder)
        ListViewControl.Sort()

        Return Nothing
    End Function

#Region "Getting Media Infos Workers"
    ''' <summary>
    ''' Walks DroppedList in order and adds media info for each path the list view check does not
    ''' find. FileLength tracks the longest path length seen. With On Error Resume Next, a failing
    ''' statement is skipped and the loop goes on.
    ''' </summary>
    Private Sub BackgroundWorker_GettingMediaInfos_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker_GettingMediaInfos.DoWork
        On Error Resume Next

        FileLength = 0
        For index As Integer = 0 To DroppedList.Items.Count - 1

            ' Paths that are already listed are skipped and only reported, so dropping the same
            ' file twice does not add a second row.
            If Not FindMySpecificStringInListView(DroppedList.Items(index).ToString) Then
                ' The counter shows the zero-based index. For example, the first of 4 files shows
                ' "( 0 / 4 )".
                TextBox_Info.Text = "[ Esc to Cancel ] Getting Media Informations... ( " & index & " / " & DroppedList.Items.Count & " ) - ( " & System.IO.Path.GetFileName(DroppedList.Items(index).ToString) & " )"

                ' IsCancel is checked once per file. When it has been set, for example by the
                ' closing prompt, the loop ends at the next unlisted path and the completed
                ' handler reports "[ Cancelled ]".
                If IsCancel = False Then

                    GetMediaInfo(DroppedList.Items(index).ToString)

                    ' Keeps the maximum path length. For example, paths of 20 and 35 characters
                    ' leave FileLength at 35.
                    If FileLength < DroppedList.Items(index).ToString.Length Then
                        FileLength = DroppedList.Items(index).ToString.Length
                    End If

                Else
                    IsCancel = True
                    TextBox_Info.Text = "Cancelling..."
                    Return
                End If

            Else
                TextBox_Info.Text = "File is already added in the list!"
            End If

        Next
    End Sub

    ''' <summary>
    ''' Runs after the media info pass. It reads the shared counters into the status line and fills
    ''' the done dialog, which is shown modally.
    ''' </summary>
    Private Sub BackgroundWorker_GettingMediaInfos_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker_GettingMediaInfos.RunWorkerCompleted
        Dim iOverallString, iAudiosString, iVideosString, sKnownFormatsString, iUnKnownFormatsString, iUnknownResult As String
        Dim iUnknownCounter As Integer = 0

        If ListView1.Items.Count > 0 Then
            AutoResizeColumns()
            Button_SaveAs.Enabled = True
            Button_Clear.Enabled = True

            Dim BadCases As Integer = 0

            For index As Integer = 0 To ListView1.Items.Count - 1
                ' Red or orange fore colors mark problem rows. Only orange rows are counted into
                ' iUnknownCounter, which the dialog shows as "Incorrect Extension".
                If ListView1.Items.Item(index).ForeColor = Color.Red Or ListView1.Items.Item(index).ForeColor = Color.Orange Then
                    BadCases += 1
                End If

                If ListView1.Items.Item(index).ForeColor = Color.Orange Then
                    iUnknownCounter += 1
                End If
            Next

        End If

        ' The drop area is enabled again only here, at the end of the whole add-then-inspect
        ' chain.
        GroupBox_DragDrop.Enabled = True

        If IsCancel Then
            TextBox_Info.Text = String.Format("[ Cancelled ]  -  Overall: ({0})  -  Audios: ({1}) Videos: ({2})  -  Known Format: ({3}) UnKnown Format: ({4})", ListView1.Items.Count, mAudio, mVideo, mValid, mInValid)
        Else
            TextBox_Info.Text = String.Format("[ Done ]  -  Overall: ({0})  -  Audios: ({1}) Videos: ({2})  -  Known Format: ({3}) UnKnown Format: ({4})", ListView1.Items.Count, mAudio, mVideo, mValid, mInValid)
        End If

        ' The "0##" format pads to at least three digits. For example, 7 becomes "007", while 1234
        ' stays "1234".
        iOverallString = Format(ListView1.Items.Count, "0##")
        iAudiosString = Format(mAudio, "0##")
        iVideosString = Format(mVideo, "0##")
        sKnownFormatsString = Format(mValid, "0##")
        iUnKnownFormatsString = Format(mInValid, "0##")
        iUnknownResult = Format(iUnknownCounter, "0##")

        DoneDialog.Label_Overall_Result.Text = iOverallString
        DoneDialog.Label_KnownMedia_Result.Text = String.Format("{0}  -  ( {1} Audio - {2} Video )", sKnownFormatsString, iAudiosString, iVideosString)
        DoneDialog.Label_UnKnownMedia_Result.Text = String.Format("{0}  -  ( {1} Incorrect Extension )", iUnKnownFormatsString, iUnknownResult)
        DoneDialog.ShowDialog()
    End Sub

#End Region

#Region "Adding Files Worker"

    ''' <summary>
    ''' Filters each SearchList entry into DroppedList. Existing files are matched by the first
    ''' active mode flag, tried in this order: AudiosVideos, AudiosOnly, VideosOnly, AllFiles,
    ''' OnlyTheseExt. Directories are handed to ProcessDirectory.
    ''' </summary>
    Private Sub BackgroundWorker_AddingFiles_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker_AddingFiles.DoWork
        On Error Resume Next
        Dim Item As String
        Dim VideoFormat As String
        Dim AudioFormat As String
        Dim GroupFormat As String
        Dim FixedFormat As String

        For Each Item In SearchList.Items

            If System.IO.File.Exists(Item) Then

                If AudiosVideos Then
                    For Each VideoFormat In SupportedMediaFiles.Split(",")
                        ' The extension is lowercased and its dot removed before comparing with
                        ' each comma-separated entry. For example, "C:\x\Song.MP3" gives "mp3",
                        ' which matches an entry "mp3" or "MP3".
                        If System.IO.Path.GetExtension(Item).ToLower.Replace(".", "") = VideoFormat.ToLower Then
                            ' The Contains check keeps DroppedList free of duplicates even when a
                            ' path is dropped more than once.
                            If Not DroppedList.Items.Contains(Item) Then
                                DroppedList.Items.Add(Item)
                                TextBox_Info.Text = "[ Esc to Cancel ] Locating files... ( " & System.IO.Path.GetPathRoot(Item) & "...\" & System.IO.Path.GetFileName(Item) & " )"
                            End If
                        End If
                    Next VideoFormat

                ElseIf AudiosOnly Then
                    For Each AudioFormat In SupportedAudios.Split(",")
                        If System.IO.Path.GetExtension(Item).ToLower.Replace(".", "") = AudioFormat.ToLower Then
                            If Not DroppedList.Items.Contains(Item) Then
                                DroppedList.Items.Add(Item)
                                TextBox_Info.Text = "[ Esc to Cancel ] Locating files... ( " & System.IO.Path.GetPathRoot(Item) & "...\" & System.IO.Path.GetFileName(Item) & " )"
                            End If
                        End If
                    Next

                ElseIf VideosOnly Then
                    For Each GroupFormat In SupportedVideos.Split(",")
                        If System.IO.Path.GetExtension(Item).ToLower.Replace(".", "") = GroupFormat.ToLower Then
                            If Not DroppedList.Items.Contains(Item) Then
                                DroppedList.Items.Add(Item)
                                TextBox_Info.Text = "[ Esc to Cancel ] Locating files... ( " & System.IO.Path.GetPathRoot(Item) & "...\" & System.IO.Path.GetFileName(Item) & " )"
                            End If
                        End If
                    Next

                ElseIf AllFiles Then
                    If Not DroppedList.Items.Contains(Item) Then
                        DroppedList.Items.Add(Item)
                        TextBox_Info.Text = "[ Esc to Cancel ] Locating files... ( " & System.IO.Path.GetPathRoot(Item) & "...\" & System.IO.Path.GetFileName(Item) & " )"
                    End If

                ElseIf OnlyTheseExt Then
                    ' The user's extension list is split on commas after only its outer spaces are
                    ' trimmed. Each piece is compared case-insensitively, like the built-in lists.
                    For Each FixedFormat In TextBox_Extensions.Text.Trim(" ").Split(",")
                        If System.IO.Path.GetExtension(Item).ToLower.Replace(".", "") = FixedFormat.ToLower Then
                            If Not DroppedList.Items.Contains(Item) Then
                                DroppedList.Items.Add(Item)
                                TextBox_Info.Text = "[ Esc to Cancel ] Locating files... ( " & System.IO.Path.GetPathRoot(Item) & "...\" & System.IO.Path.GetFileName(Item) & " )"
                            End If
                        End If
                    Next
                End If

            ElseIf System.IO.Directory.Exists(Item) Then
                ' A directory path is expanded only if that exact path is not already in
                ' DroppedList.
                If Not DroppedList.Items.Contains(Item) Then
                    ProcessDirectory(Item)
                End If
            End If
        Next Item
    End Sub

    ''' <summary>
    ''' Chains the workers, so media info is read only after every path has been collected.
    ''' </summary>
    Private Sub BackgroundWorker_AddingFiles_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker_AddingFiles.RunWorkerCompleted
        On Error Resume Next
        Console.Write("Searching is done.")
        TextBox_Info.Text = "Getting Media Informations..."
        BackgroundWorker_GettingMediaInfos.RunWorkerAsync()
    End Sub

#End Region

    Private Sub CheckBox_IncludeSubfolders_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox_IncludeSubfolders.CheckedChanged
        IncludeSubFolders = CheckBox_IncludeSubfolders.Checked
    End Sub

    ''' <summary>
    ''' Pads a label with spaces to 20 characters so the " = " signs line up in the report. For
    ''' example, "Codec" (5 characters) gets 15 trailing spaces.
    ''' </summary>
    Public Function FormatString(ByVal str As String) As String
        Dim TmpStr As String = str
        While TmpStr.Length <> 20
            TmpStr = TmpStr & " "
        End While
        Return TmpStr
    End Function

    ''' <summary>
    ''' Pads the given text with "=" up to 128 characters. Called with "=", it returns a line of 128
    ''' "=" characters that separates report entries.
    ''' </summary>
    Public Function FormatStringSeperatore(ByVal str As String) As String
        Dim TmpStr As String = str
        While TmpStr.Length <> 128
            TmpStr = TmpStr & "="
        End While
        Return TmpStr
    End Function

    ''' <summary>
    ''' Resets the lists and the shared counters together, so later summaries start from zero.
    ''' Nothing happens when the list view is already empty.
    ''' </summary>
    Private Sub Button_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Clear.Click
        If ListView1.Items.Count > 0 Then
            If MsgBox("Clear all files?", MsgBoxStyle.YesNo, "Confirmation") = MsgBoxResult.Yes Then
                Button_SaveAs.Enabled = False
                Button_Clear.Enabled = False
                ListView1.Items.Clear()
                SearchList.Items.Clear()
                DroppedList.Items.Clear()
                mAudio = 0
                mVideo = 0
                mValid = 0
                mInValid = 0
                IsCancel = False
                TextBox_Info.Text = "..."
            End If

        End If

    End Sub

    Private Sub Button_Donate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Donate.Click
        Donate.ShowDialog()
    End Sub

    Private Sub Button_About_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_About.Click
        About.ShowDialog()
    End Sub

    Private Sub LinkLabel_Link_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel_Link.LinkClicked
        Try
            System.Diagnostics.Process.Start("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=YOUR_BUTTON_ID")
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & vbNewLine & "If you want to donate and this error appeared" & vbNewLine & "Please send the amount you like to donations@support.example", MsgBoxStyle.MsgBoxSetForeground, "Error Openning URL")
        End Try
    End Sub


    ''' <summary>
    ''' Any change of the checkbox re-runs the column sizing, whichever state it moves to.
    ''' </summary>
    Private Sub CheckBox_AutoResize_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_AutoResize.CheckedChanged
        AutoResizeColumns()
    End Sub

    Public Function MousePositionOutsideOfForm() As Boolean
        'Helper routine
        'Determine if mouse pointer outside of Form caption/borders
        If MousePosition.X < Me.Location.X Then Return True
        ' Compares the screen mouse position with the form's outer bounds, using its location plus
        ' width and height.
        If MousePosition.X > Me.Location.X + Me.Width Then Return True
        If MousePosition.Y < Me.Location.Y Then Return True
        If MousePosition.Y > Me.Location.Y + Me.Height Then Return True
        Return False
    End Function


    Private Sub ListView1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' The context menu opens only when the right-click lands on an item, so its commands
            ' always have a row nearby.
            If Not ListView1.GetItemAt(e.X, e.Y) Is Nothing Then
                ContextMenuStrip_Menu.Show(ListView1, e.Location.X, e.Location.Y)
            End If
        End If
    End Sub

    Private Sub OpenFileLocationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenFileLocationToolStripMenuItem.Click
        On Error Resume Next
        For i As Integer = 0 To ListView1.SelectedItems.Count - 1
            ' Sub-item 11 holds the full path. When the file exists, Explorer opens with it
            ' selected.
            If My.Computer.FileSystem.FileExists(ListView1.SelectedItems.Item(i).SubItems(11).Text) = True Then
                Shell("explorer /select,""" & ListView1.SelectedItems.Item(i).SubItems(11).Text & """", AppWinStyle.MaximizedFocus, False, -1)
            ElseIf My.Computer.FileSystem.DirectoryExists(System.IO.Path.GetDirectoryName(ListView1.SelectedItems.Item(i).SubItems(11).Text)) Then
                Shell("explorer /select," & """" & System.IO.Path.GetDirectoryName(ListView1.SelectedItems.Item(i).SubItems(11).Text) & """", AppWinStyle.MaximizedFocus, False, -1)
            End If
        Next
    End Sub

    Private Sub RemoveFromListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveFromListToolStripMenuItem.Click

        ' Rows are not removed while media info is being read, because that worker is still adding
        ' rows and counters.
        If BackgroundWorker_GettingMediaInfos.IsBusy Then
            Exit Sub
        End If

        If MsgBox("Remove selected files from the list?", MsgBoxStyle.YesNo, "Confirmation") = MsgBoxResult.Yes Then
            For Each item As ListViewItem In ListView1.SelectedItems

                ' Sub-item 12 holds the type tag. Each removed row takes back the counter
                ' increments for its tag, so the summary stays in step with the rows. For example,
                ' an "AUDIO" row lowers both mAudio and mValid.
                If item.SubItems.Item(12).Text = "AUDIO" Then
                    mAudio -= 1
                    mValid -= 1
                ElseIf item.SubItems.Item(12).Text = "VIDEO" Then
                    mVideo -= 1
                    mValid -= 1
                ElseIf item.SubItems.Item(12).Text = "UNKNWON" Then
                    mInValid -= 1
                End If

                ListView1.Items.Remove(item)

                TextBox_Info.Text = String.Format("[ Done ]  -  Overall: ({0})  -  Audios: ({1}) Videos: ({2})  -  Known Format: ({3}) UnKnown Format: ({4})", ListView1.Items.Count, mAudio, mVideo, mValid, mInValid)
            Next

            ' When the last row is gone, all lists and counters are reset, just as Clear does.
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
    End Sub

    Private Sub ClearListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearListToolStripMenuItem.Click
        If ListView1.Items.Count > 0 Then

            If MsgBox("Clear all files?", MsgBoxStyle.YesNo, "Confirmation") = MsgBoxResult.Yes Then
                Button_SaveAs.Enabled = False
                Button_Clear.Enabled = False
                ListView1.Items.Clear()
                SearchList.Items.Clear()
                DroppedList.Items.Clear()
                mAudio = 0
                mVideo = 0
                mValid = 0
                mInValid = 0
                IsCancel = False
                TextBox_Info.Text = "..."
            End If

        End If
    End Sub

    Private Sub ContextMenuStrip_Menu_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip_Menu.Opening
        ' While the media info worker runs, the edit and save commands are greyed out, matching
        ' the guard in the remove handler.
        If BackgroundWorker_GettingMediaInfos.IsBusy = False Then
            RemoveFromListToolStripMenuItem.Enabled = True
            ClearListToolStripMenuItem.Enabled = True
            SaveToTextFileToolStripMenuItem.Enabled = True
        Else
            RemoveFromListToolStripMenuItem.Enabled = False
            ClearListToolStripMenuItem.Enabled = False
            SaveToTextFileToolStripMenuItem.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Builds a text report for the selected rows. Each row becomes a separator line followed by
    ''' "Label = value" lines, and an empty field gives no line. The report is then written to a
    ''' file the user picks.
    ''' </summary>
    Private Sub SaveToTextFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToTextFileToolStripMenuItem.Click
        Dim BadFiles As Integer = 0
        Dim temp As String = ""
        Dim GroupElement As String = ""

        If ListView1.SelectedItems.Count > 0 Then
            For i As Integer = 0 To ListView1.SelectedItems.Count - 1
                ' Sub-items 1 to 11 hold format, codec, duration, bitrate, frame size, frame rate,
                ' aspect ratio, channel, sample rate, file size and full path. Sub-item 11 is read
                ' first so the path line leads each entry.
                Dim FileComplete As String = ListView1.SelectedItems(i).SubItems.Item(11).Text
                Dim Format As String = ListView1.SelectedItems(i).SubItems.Item(1).Text
                Dim Codec As String = ListView1.SelectedItems(i).SubItems.Item(2).Text
                Dim Duration As String = ListView1.SelectedItems(i).SubItems.Item(3).Text
                Dim Bitrate As String = ListView1.SelectedItems(i).SubItems.Item(4).Text

                Dim FSize As String = ListView1.SelectedItems(i).SubItems.Item(5).Text
                Dim FRate As String = ListView1.SelectedItems(i).SubItems.Item(6).Text
                Dim ARatio As String = ListView1.SelectedItems(i).SubItems.Item(7).Text

                Dim Channel As String = ListView1.SelectedItems(i).SubItems.Item(8).Text
                Dim SampleRate As String = ListView1.SelectedItems(i).SubItems.Item(9).Text

                Dim FMedia As String = ListView1.SelectedItems(i).SubItems.Item(10).Text

                ' Formating The Sub-Items
                If FileComplete.Trim(" ") <> "" Then
                    ' Each non-empty value is replaced by its finished report line. This turns the
                    ' empty-field check into simple string joining below.
                    FileComplete = FormatString("File") & " = " & FileComplete & vbNewLine
                End If

                If Format.Trim(" ") <> "" Then
                    Format = FormatString("Format") & " = " & Format & vbNewLine
                End If

                If Codec.Trim(" ") <> "" Then
                    Codec = FormatString("Codec") & " = " & Codec & vbNewLine
                End If

                If Duration.Trim(" ") <> "" Then
                    Duration = FormatString("Duration") & " = " & Duration & vbNewLine
                End If

                If Bitrate.Trim(" ") <> "" Then
                    Bitrate = FormatString("BitRate") & " = " & Bitrate & vbNewLine
                End If

                If FSize.Trim(" ") <> "" Then
                    FSize = FormatString("FrameSize") & " = " & FSize & vbNewLine
                End If

                If FRate.Trim(" ") <> "" Then
                    FRate = FormatString("FrameRate") & " = " & FRate & vbNewLine
                End If

                If ARatio.Trim(" ") <> "" Then
                    ARatio = FormatString("AspectRatio") & " = " & ARatio & vbNewLine
                End If

                If Channel.Trim(" ") <> "" Then
                    Channel = FormatString("Channel") & " = " & Channel & vbNewLine
                End If

                If SampleRate.Trim(" ") <> "" Then
                    SampleRate = FormatString("SamplingRate") & " = " & SampleRate & vbNewLine
                End If

                If FMedia.Trim(" ") <> "" Then
                    FMedia = FormatString("FileSize") & " = " & FMedia & vbNewLine
                End If

                ' Checking The Bad Files
                Dim sExtError As String = ""
                ' Orange and red rows add a status line, and each one counts toward BadFiles,
                ' which goes into the suggested file name.
                If ListView1.SelectedItems(i).ForeColor = Color.Orange Then
                    BadFiles += 1
                    sExtError = FormatString("Status") & " = Incorrect Extension!" & vbNewLine
                End If

                Dim sStatError As String = ""
                If ListView1.SelectedItems(i).ForeColor = Color.Red Then
                    BadFiles += 1
                    sStatError = FormatString("Status") & " = Unknown Media Length!" & vbNewLine
                End If

                ' Adding To Text-File
                If ComboBox_SaveOutput.SelectedIndex = 1 Then
                    If CheckBox_Format.Checked = True Then
                        GroupElement = Format
                    Else
                        GroupElement = ""
                    End If

                    If CheckBox_Codec.Checked = True Then
                        GroupElement = GroupElement & Codec
                    Else
                        GroupElement = GroupElement & ""
                    End If

                    If CheckBox_Duration.Checked = True Then
                        GroupElement = GroupElement & Duration
                    Else
                        GroupElement = GroupElement & ""
                    End If

                    If CheckBox_Bitrate.Checked = True Then
                        GroupElement = GroupElement & Bitrate
                    Else
                        GroupElement = GroupElement & ""
                    End If

                    If CheckBox_FrameSize.Checked = True Then
                        GroupElement = GroupElement & FSize
                    Else
                        GroupElement = GroupElement & ""
                    End If

                    If CheckBox_FrameRate.Checked = True Then
                        GroupElement = GroupElement & FRate
                    Else
                        GroupElement = GroupElement & ""
                    End If

                    If CheckBox_AspectRatio.Checked = True Then
                        GroupElement = GroupElement & ARatio
                    Else
                        GroupElement = GroupElement & ""
                    End If

                    If CheckBox_Channel.Checked = True Then
                        GroupElement = GroupElement & Channel
                    Else
                        GroupElement = GroupElement & ""
                    End If

                    If CheckBox_SampleRate.Checked = True Then
                        GroupElement = GroupElement & SampleRate
                    Else
                        GroupElement = GroupElement & ""
                    End If

                    If CheckBox_FileSize.Checked = True Then
                        GroupElement = GroupElement & FMedia
                    Else
                        GroupElement = GroupElement & ""
                    End If

                    temp = temp & FormatStringSeperatore("=") & vbNewLine & vbNewLine & FileComplete & GroupElement & sExtError & sStatError & vbNewLine
                Else
                    temp = temp & FormatStringSeperatore("=") & vbNewLine & vbNewLine & FileComplete & Format & Codec & Duration & Bitrate & FSize & FRate & ARatio & Channel & SampleRate & FMedia & sExtError & sStatError & vbNewLine
                End If

            Next i

            ' Saving to Text-Files
            Dim SaveFileDialog1 As New SaveFileDialog

            With SaveFileDialog1
                .OverwritePrompt = True
                .RestoreDirectory = True
                .Title = "Save all informations to a Text file:"
                ' For example, 3 selected rows with 1 bad row suggest
                ' "BatchMediaInfoSupporter_3_1Bad.txt". With no bad rows, the name is
                ' "BatchMediaInfoSupporter_3.txt".
                If BadFiles > 0 Then
                    .FileName = "BatchMediaInfoSupporter_" & ListView1.SelectedItems.Count & "_" & BadFiles & "Bad.txt"
                Else
                    .FileName = "BatchMediaInfoSupporter_" & ListView1.SelectedItems.Count & ".txt"
                End If
                .Filter = "BatchMediaInfoSupporter.txt (*.txt)|*.txt"
                If (.ShowDialog() = DialogResult.OK) Then
                    Dim Saperator As String = FormatStringSeperatore("=")
                    Try
                        ' The report is written as UTF-16 and replaces an existing file, as
                        ' OverwritePrompt confirmed. The final separator closes the last entry.
                        My.Computer.FileSystem.WriteAllText(.FileName, temp & Saperator, False, Encoding.Unicode)
                        TextBox_Info.Text = "Saving complete."
                    Catch ex As Exception
                        TextBox_Info.Text = "Error while saving the text file!"
                    End Try
                Else
                    TextBox_Info.Text = "Saving is Cancelled."
                End If

            End With

        Else
            ' With no selection, no file dialog is shown.
            MsgBox("Please add at least one media file!", MsgBoxStyle.Exclamation, "Confirmation")
        End If

    End Sub

    Private Sub BatchMediaInfoSupporter_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        ' Settings are saved on every close attempt unless FatalError is set, even if the user
        ' later keeps the form open.
        If Not FatalError Then
            SaveSettings()
        End If

        If BackgroundWorker_AddingFiles.IsBusy = True Or BackgroundWorker_GettingMediaInfos.IsBusy = True Then
            Dim Msg As MsgBoxResult = MsgBox("Operation is in progress, so do you want to cancel it and close?", MsgBoxStyle.YesNo, "Confirmation")

            ' On Yes both workers are asked to stop and closing goes ahead; the media info
            ' worker stops via IsCancel before its next file. On No the form stays open
            ' (e.Cancel) and the operation goes on.
            If Msg = MsgBoxResult.Yes Then
                IsCancel = True
                BackgroundWorker_AddingFiles.CancelAsync()
                BackgroundWorker_GettingMediaInfos.CancelAsync()
            Else
                e.Cancel = True
                Exit Sub
            End If
        End If

    End Sub

End Class
