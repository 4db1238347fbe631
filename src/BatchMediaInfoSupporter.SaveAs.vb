' Turns the rows of the media list into plain-text reports and writes them either as one combined
' file or as one file per media item in a chosen folder. The single click handler first branches
' on the "save to each file" checkbox, then on the media-type combo box (all rows, only unflagged
' rows, or only rows coloured Orange or Red), and finally on the output combo box, which decides
' whether every field or only the checked fields are written. Every branch reads the same
' twelve-column row layout, turns each non-blank value into a labelled "label = value" line, and
' writes the text as UTF-16. Per-file write failures are collected in ErrorDialog's list and shown
' together after the loop.
Imports System.IO

Partial Public Class BatchMediaInfoSupporter
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds and saves media reports from ListView1 in one of six paths: single file or folder,
    ''' crossed with all, good or bad rows. Row status comes only from each item's ForeColor: Orange
    ''' adds an "Incorrect Extension!" status line, Red adds "Unknown Media Length!", and any other
    ''' colour counts as good. No file is written unless the list has at least one row and the user
    ''' confirms a save or folder dialog. The handler changes only TextBox_Info, the ErrorDialog
    ''' list and files on disk. mAudio, mVideo, mValid and mInValid are only read here, for the
    ''' status summary.
    ''' </summary>
    Private Sub Button_SaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_SaveAs.Click

        'CheckBox Save To Each File
        'Saving to text file
        If CheckBox_SaveToEachFile.Checked = False Then
            'check if any items is available
            If ListView1.Items.Count > 0 Then
                'Check the MediaType To Save
                If ComboBox_SaveMediaType.SelectedIndex = 0 Then  'All
                    'if it's a Audio or Video
                    'this forloop to create BadMedia for saving
                    Dim mBadMedia As Integer = 0

                    ' Collects the whole report in memory before any dialog opens, so cancelling
                    ' the save discards the work and leaves no partial file.
                    Dim mOutputText As String = String.Empty
                    ' Holds one row's selected-fields text. It is rebuilt for each row because the
                    ' Format test below either assigns or clears it, so nothing from the previous
                    ' row carries over.
                    Dim mOutput As String = String.Empty
                    ' Rows are written in their current display order, so the order of records in
                    ' the file follows the list's order at the moment of the click.
                    For mIndex As Integer = 0 To ListView1.Items.Count - 1
                        'Assists the file name paths
                        Dim mFile As String = ListView1.Items.Item(mIndex).SubItems.Item(11).Text
                        ' Column layout relied on throughout: subitems 1 to 10 hold Format, Codec,
                        ' Duration, BitRate, FrameSize, FrameRate, AspectRatio, Channel,
                        ' SamplingRate and FileSize, and subitem 11 holds the full path. Subitem 0
                        ' is never read. Every row must have at least twelve subitems, or Item(11)
                        ' raises ArgumentOutOfRangeException and ends the handler.
                        Dim mFormat As String = ListView1.Items.Item(mIndex).SubItems.Item(1).Text
                        Dim mCodec As String = ListView1.Items.Item(mIndex).SubItems.Item(2).Text
                        Dim mDuration As String = ListView1.Items.Item(mIndex).SubItems.Item(3).Text
                        Dim mBitrate As String = ListView1.Items.Item(mIndex).SubItems.Item(4).Text
                        Dim mVideoFrameSize As String = ListView1.Items.Item(mIndex).SubItems.Item(5).Text
                        Dim mFrameRate As String = ListView1.Items.Item(mIndex).SubItems.Item(6).Text
                        Dim mAspectRatio As String = ListView1.Items.Item(mIndex).SubItems.Item(7).Text
                        Dim mChannel As String = ListView1.Items.Item(mIndex).SubItems.Item(8).Text
                        Dim mSamplingRate As String = ListView1.Items.Item(mIndex).SubItems.Item(9).Text
                        Dim mFileSize As String = ListView1.Items.Item(mIndex).SubItems.Item(10).Text

                        ' Only values that are not blank after trimming spaces are wrapped with a
                        ' label and a line break. A blank value stays as it was: an empty string
                        ' adds nothing to the record, but a value of "  " is written as two raw
                        ' spaces with no label and no line break. For example, "C:\Media\a.mp4"
                        ' becomes the FormatString("File") text followed by " = C:\Media\a.mp4"
                        ' and CRLF.
                        If mFile.Trim(" "c) <> String.Empty Then
                            ' After this assignment mFile no longer holds a bare path, so any
                            ' later use must expect the labelled line.
                            mFile = FormatString("File") & " = " & mFile & vbCrLf
                        End If
                        If mFormat.Trim(" "c) <> String.Empty Then
                            mFormat = FormatString("Format") & " = " & mFormat & vbCrLf
                        End If
                        If mCodec.Trim(" "c) <> String.Empty Then
                            mCodec = FormatString("Codec") & " = " & mCodec & vbCrLf
                        End If
                        ' Duration, BitRate and the fields after them use the same rule: each ends
                        ' with CRLF when present, so concatenating them gives one line per
                        ' non-blank field.
                        If mDuration.Trim(" "c) <> String.Empty Then
                            mDuration = FormatString("Duration") & " = " & mDuration & vbCrLf
                        End If
                        If mBitrate.Trim(" "c) <> String.Empty Then
                            mBitrate = FormatString("BitRate") & " = " & mBitrate & vbCrLf
                        End If
                        ' Audio-only rows often have blank video columns, and those columns simply
                        ' drop out of the record because of the blank rule.
                        If mVideoFrameSize.Trim(" "c) <> String.Empty Then
                            mVideoFrameSize = FormatString("FrameSize") & " = " & mVideoFrameSize & vbCrLf
                        End If
                        If mFrameRate.Trim(" "c) <> String.Empty Then
                            mFrameRate = FormatString("FrameRate") & " = " & mFrameRate & vbCrLf
                        End If
                        If mAspectRatio.Trim(" "c) <> String.Empty Then
                            mAspectRatio = FormatString("AspectRatio") & " = " & mAspectRatio & vbCrLf
                        End If
                        If mChannel.Trim(" "c) <> String.Empty Then
                            mChannel = FormatString("Channel") & " = " & mChannel & vbCrLf
                        End If
                        If mSamplingRate.Trim(" "c) <> String.Empty Then
                            mSamplingRate = FormatString("SamplingRate") & " = " & mSamplingRate & vbCrLf
                        End If
                        If mFileSize.Trim(" "c) <> String.Empty Then
                            mFileSize = FormatString("FileSize") & " = " & mFileSize & vbCrLf
                        End If

                        ' Stays empty for unflagged rows, so concatenating it into the record adds
                        ' nothing.
                        Dim mIncorrectExt As String = String.Empty
                        ' An Orange row counts as bad for the default file name and gets a status
                        ' line. An item has only one ForeColor, so it cannot match both this test
                        ' and the Red test below, and each bad row is counted once.
                        If ListView1.Items.Item(mIndex).ForeColor = Color.Orange Then
                            mBadMedia = mBadMedia + 1
                            mIncorrectExt = FormatString("Status") & " = Incorrect Extension!" & vbCrLf
                        End If
                        Dim mUnkownMediaInfo As String = String.Empty
                        ' A Red row is counted and labelled the same way with a different message.
                        ' Both status variables are concatenated into the record, but at most one
                        ' is non-empty.
                        If ListView1.Items.Item(mIndex).ForeColor = Color.Red Then
                            mBadMedia = mBadMedia + 1
                            mUnkownMediaInfo = FormatString("Status") & " = Unknown Media Length!" & vbCrLf
                        End If

                        ' Index 1 means only the checked fields are written. Any other index,
                        ' including -1 when nothing is selected, writes all ten fields through the
                        ' Else branch.
                        If ComboBox_SaveOutput.SelectedIndex = 1 Then
                            ' This first test assigns rather than appends, which resets mOutput
                            ' for the current row. If the Format test were removed, fields from
                            ' earlier rows would build up in later records.
                            If CheckBox_Format.Checked = True Then
                                mOutput = mFormat
                            Else
                                mOutput = ""
                            End If
                            ' The remaining fields are appended in column order, so the order of
                            ' lines in the report is fixed no matter which boxes are checked.
                            If CheckBox_Codec.Checked = True Then
                                mOutput = mOutput & mCodec
                            Else
                                mOutput = mOutput & ""
                            End If
                            If CheckBox_Duration.Checked = True Then
                                mOutput = mOutput & mDuration
                            Else
                                mOutput = mOutput & ""
                            End If
                            ' Fields whose boxes are unchecked add nothing. A field that is
                            ' checked but blank also adds nothing, because its variable is still
                            ' the empty original value.
                            If CheckBox_Bitrate.Checked = True Then
                                mOutput = mOutput & mBitrate
                            Else
                                mOutput = mOutput & ""
                            End If
                            If CheckBox_FrameSize.Checked = True Then
                                mOutput = mOutput & mVideoFrameSize
                            Else
                                mOutput = mOutput & ""
                            End If
                            If CheckBox_FrameRate.Checked = True Then
                                mOutput = mOutput & mFrameRate
                            Else
                                mOutput = mOutput & ""
                            End If
                            If CheckBox_AspectRatio.Checked = True Then
                                mOutput = mOutput & mAspectRatio
                            Else
                                mOutput = mOutput & ""
                            End If
                            If CheckBox_Channel.Checked = True Then
                                mOutput = mOutput & mChannel
                            Else
                                mOutput = mOutput & ""
                            End If
                            ' CheckBox_SampleRate controls the value labelled "SamplingRate". The
                            ' label text and the checkbox name differ, but they refer to the same
                            ' column, subitem 9.
                            If CheckBox_SampleRate.Checked = True Then
                                mOutput = mOutput & mSamplingRate
                            Else
                                mOutput = mOutput & ""
                            End If
                            If CheckBox_FileSize.Checked = True Then
                                mOutput = mOutput & mFileSize
                            Else
                                mOutput = mOutput & ""
                            End If

                            ' Record layout in selective mode: the separator text, a blank line,
                            ' the File line (always present, even with every box unchecked), the
                            ' chosen fields, any status line, then a closing CRLF that leaves a
                            ' blank line before the next separator.
                            mOutputText = mOutputText & FormatStringSeperatore("=") & vbCrLf & vbCrLf & mFile & mOutput & mIncorrectExt & mUnkownMediaInfo & vbCrLf
                        Else
                            ' All-fields record. For example, a video row with Format "MPEG-4" and
                            ' every other column blank except the path writes the separator, a
                            ' blank line, the File line, the Format line and a blank line.
                            mOutputText = mOutputText & FormatStringSeperatore("=") & vbCrLf & vbCrLf & mFile & mFormat & mCodec & mDuration & mBitrate & mVideoFrameSize & mFrameRate & mAspectRatio & mChannel & mSamplingRate & mFileSize & mIncorrectExt & mUnkownMediaInfo & vbCrLf
                        End If

                    Next
                    ' The dialog is created only after the loop so the bad-row count is known when
                    ' the default file name is built.
                    Dim fd As New SaveFileDialog
                    With fd
                        ' OverwritePrompt asks before an existing file is replaced.
                        ' RestoreDirectory puts the process's current directory back after the
                        ' dialog closes.
                        .OverwritePrompt = True
                        .RestoreDirectory = True
                        .Title = "Save all files to a Text file:"
                        If mBadMedia > 0 Then
                            ' Encodes the total and bad counts in the suggested name. With 12
                            ' rows, of which 3 are Orange or Red, the name is
                            ' "BatchMediaInfoSupporter_12_3Bad.txt". With no flagged rows it is
                            ' "BatchMediaInfoSupporter_12.txt".
                            .FileName = "BatchMediaInfoSupporter_" & ListView1.Items.Count & "_" & mBadMedia & "Bad" & ".txt"
                        Else
                            .FileName = "BatchMediaInfoSupporter_" & ListView1.Items.Count & ".txt"
                        End If
                        ' Filter format is "description|pattern"; only one entry is offered, so
                        ' the dialog lists .txt files.
                        .Filter = "BatchMediaInfoSupporter.txt (*.txt)|*.txt"
                        ' Any result other than OK, such as closing the dialog with Cancel, takes
                        ' the Else path. Nothing is written there and the status box reports the
                        ' cancellation.
                        If .ShowDialog = Windows.Forms.DialogResult.OK Then
                            ' Every record starts with a separator, so one more separator is
                            ' appended at the end to close the last record the same way. Two
                            ' records give separator, record, separator, record, separator.
                            Dim mSeperator = FormatStringSeperatore("=")
                            Try
                                ' Passing False for append replaces any existing file content.
                                ' Encoding.Unicode writes UTF-16 little-endian text.
                                My.Computer.FileSystem.WriteAllText(.FileName, mOutputText & mSeperator, False, System.Text.Encoding.Unicode)
                                TextBox_Info.Text = "Saving complete."
                                ' Overall is the whole list count, not the number of records
                                ' written. The audio, video, known and unknown counts are class
                                ' members that this handler only reads.
                                TextBox_Info.Text = String.Format("Saving complete  -  Overall: ({0})  -  Audios: ({1}) Videos: ({2})  -  Known Format: ({3}) UnKnown Format: ({4})", ListView1.Items.Count, mAudio, mVideo, mValid, mInValid)
                            Catch exp As Exception
                                ' Any exception from the write, such as a denied path or a locked
                                ' file, ends in this one generic message. The exception text is
                                ' not shown.
                                TextBox_Info.Text = "Error while saving the text file!"
                            End Try
                        Else
                            TextBox_Info.Text = "Saving is Cancelled."
                            ' Uses the same summary figures as a successful save, with the word
                            ' Cancelled in brackets.
                            TextBox_Info.Text = String.Format("Saving is [ Cancelled ]  -  Overall: ({0})  -  Audios: ({1}) Videos: ({2})  -  Known Format: ({3}) UnKnown Format: ({4})", ListView1.Items.Count, mAudio, mVideo, mValid, mInValid)
                        End If

                    End With
                Else

                    ' Index 1 keeps only rows whose ForeColor is neither Red nor Orange.
                    If ComboBox_SaveMediaType.SelectedIndex = 1 Then  'Good audios and videos

                        'this forloop to create GoodMedia for saving
                        Dim mGoodMedia As Integer = 0

                        Dim mOutputText As String = String.Empty
                        Dim mOutput As String = String.Empty
                        For mIndex As Integer = 0 To ListView1.Items.Count - 1

                            ' The good test is a negation, so any colour other than Red or Orange,
                            ' including the list's default fore colour, counts as good. AndAlso
                            ' skips the second comparison when the first already fails.
                            If ListView1.Items.Item(mIndex).ForeColor <> Color.Red _
                                    AndAlso ListView1.Items.Item(mIndex).ForeColor <> Color.Orange Then
                                ' The count is raised before the columns are read, so it always
                                ' equals the number of records appended to mOutputText.
                                mGoodMedia = mGoodMedia + 1
                                'Assists the file name paths
                                Dim mFile As String = ListView1.Items.Item(mIndex).SubItems.Item(11).Text
                                ' Same column mapping as the all-rows branch. Changing the list's
                                ' column order means updating all six copies of this mapping in
                                ' the handler.
                                Dim mFormat As String = ListView1.Items.Item(mIndex).SubItems.Item(1).Text
                                Dim mCodec As String = ListView1.Items.Item(mIndex).SubItems.Item(2).Text
                                Dim mDuration As String = ListView1.Items.Item(mIndex).SubItems.Item(3).Text
                                Dim mBitrate As String = ListView1.Items.Item(mIndex).SubItems.Item(4).Text
                                Dim mVideoFrameSize As String = ListView1.Items.Item(mIndex).SubItems.Item(5).Text
                                Dim mFrameRate As String = ListView1.Items.Item(mIndex).SubItems.Item(6).Text
                                Dim mAspectRatio As String = ListView1.Items.Item(mIndex).SubItems.Item(7).Text
                                Dim mChannel As String = ListView1.Items.Item(mIndex).SubItems.Item(8).Text
                                Dim mSamplingRate As String = ListView1.Items.Item(mIndex).SubItems.Item(9).Text
                                Dim mFileSize As String = ListView1.Items.Item(mIndex).SubItems.Item(10).Text

                                ' Labelling follows the same blank rule as the all-rows branch, so
                                ' whitespace-only values are written unlabelled here too.
                                If mFile.Trim(" "c) <> String.Empty Then
                                    mFile = FormatString("File") & " = " & mFile & vbCrLf
                                End If
                                If mFormat.Trim(" "c) <> String.Empty Then
                                    mFormat = FormatString("Format") & " = " & mFormat & vbCrLf
                                End If
                                If mCodec.Trim(" "c) <> String.Empty Then
                                    mCodec = FormatString("Codec") & " = " & mCodec & vbCrLf
                                End If
                                If mDuration.Trim(" "c) <> String.Empty Then
                                    mDuration = FormatString("Duration") & " = " & mDuration & vbCrLf
                                End If
                                If mBitrate.Trim(" "c) <> String.Empty Then
                                    mBitrate = FormatString("BitRate") & " = " & mBitrate & vbCrLf
                                End If
                                If mVideoFrameSize.Trim(" "c) <> String.Empty Then
                                    mVideoFrameSize = FormatString("FrameSize") & " = " & mVideoFrameSize & vbCrLf
                                End If
                                If mFrameRate.Trim(" "c) <> String.Empty Then
                                    mFrameRate = FormatString("FrameRate") & " = " & mFrameRate & vbCrLf
                                End If
                                If mAspectRatio.Trim(" "c) <> String.Empty Then
                                    mAspectRatio = FormatString("AspectRatio") & " = " & mAspectRatio & vbCrLf
                                End If
                                If mChannel.Trim(" "c) <> String.Empty Then
                                    mChannel = FormatString("Channel") & " = " & mChannel & vbCrLf
                                End If
                                If mSamplingRate.Trim(" "c) <> String.Empty Then
                                    mSamplingRate = FormatString("SamplingRate") & " = " & mSamplingRate & vbCrLf
                                End If
                                If mFileSize.Trim(" "c) <> String.Empty Then
                                    mFileSize = FormatString("FileSize") & " = " & mFileSize & vbCrLf
                                End If

                                ' This branch adds no status lines because every row that reaches
                                ' it has already passed the not-Red, not-Orange filter.
                                If ComboBox_SaveOutput.SelectedIndex = 1 Then
                                    If CheckBox_Format.Checked = True Then
                                        ' As in the other branches, this assignment resets the
                                        ' per-row selection text before the other checkboxes
                                        ' append to it.
                                        mOutput = mFormat
                                    Else
                                        mOutput = ""
                                    End If
                                    If CheckBox_Codec.Checked = True Then
                                        mOutput = mOutput & mCodec
                                    Else
                                        mOutput = mOutput & ""
                                    End If
                                    If CheckBox_Duration.Checked = True Then
                                        mOutput = mOutput & mDuration
                                    Else
                                        mOutput = mOutput & ""
                                    End If
                                    If CheckBox_Bitrate.Checked = True Then
                                        mOutput = mOutput & mBitrate
                                    Else
                                        mOutput = mOutput & ""
                                    End If
                                    If CheckBox_FrameSize.Checked = True Then
                                        mOutput = mOutput & mVideoFrameSize
                                    Else
                                        mOutput = mOutput & ""
                                    End If
                                    If CheckBox_FrameRate.Checked = True Then
                                        mOutput = mOutput & mFrameRate
                                    Else
                                        mOutput = mOutput & ""
                                    End If
                                    If CheckBox_AspectRatio.Checked = True Then
                                        mOutput = mOutput & mAspectRatio
                                    Else
                                        mOutput = mOutput & ""
                                    End If
                                    If CheckBox_Channel.Checked = True Then
                                        mOutput = mOutput & mChannel
                                    Else
                                        mOutput = mOutput & ""
                                    End If
                                    If CheckBox_SampleRate.Checked = True Then
                                        mOutput = mOutput & mSamplingRate
                                    Else
                                        mOutput = mOutput & ""
                                    End If
                                    If CheckBox_FileSize.Checked = True Then
                                        mOutput = mOutput & mFileSize
                                    Else
                                        mOutput = mOutput & ""
                                    End If

                                    ' The record holds the separator, a blank line, the File line,
                                    ' the selected fields and a trailing blank line. There is no
                                    ' status part.
                                    mOutputText = mOutputText & FormatStringSeperatore("=") & vbCrLf & vbCrLf & mFile & mOutput & vbCrLf
                                Else
                                    ' With all fields selected, the record matches the all-rows
                                    ' layout without the status lines.
                                    mOutputText = mOutputText & FormatStringSeperatore("=") & vbCrLf & vbCrLf & mFile & mFormat & mCodec & mDuration & mBitrate & mVideoFrameSize & mFrameRate & mAspectRatio & mChannel & mSamplingRate & mFileSize & vbCrLf
                                End If


                            End If

                        Next

                        ' With zero good rows no dialog opens and no file is created; a message
                        ' box reports this instead.
                        If mGoodMedia > 0 Then

                            Dim fd As New SaveFileDialog
                            With fd
                                .OverwritePrompt = True
                                .RestoreDirectory = True
                                .Title = "Save Good media informations to a Text file:"
                                ' Seven good rows suggest
                                ' "BatchMediaInfoSupporter_7_GoodMedia.txt". Unlike the all-rows
                                ' name, the number counts only the rows written.
                                .FileName = "BatchMediaInfoSupporter_" & mGoodMedia & "_GoodMedia.txt"
                                .Filter = "BatchMediaInfoSupporter.txt (*.txt)|*.txt"
                                ' Cancelling leaves mOutputText unused. It is a local and is
                                ' discarded when the handler returns.
                                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                                    ' Appends the same closing separator as the all-rows branch,
                                    ' so both file kinds end identically.
                                    Dim mSeparator = FormatStringSeperatore("=")
                                    Try
                                        ' Overwrites the chosen file in UTF-16 little-endian, the
                                        ' same as the other single-file saves.
                                        My.Computer.FileSystem.WriteAllText(.FileName, mOutputText & mSeparator, False, System.Text.Encoding.Unicode)
                                        TextBox_Info.Text = "Saving complete."
                                        ' The summary still reports the entire list in Overall,
                                        ' even though only the good rows were saved.
                                        TextBox_Info.Text = String.Format("Saving complete  -  Overall: ({0})  -  Audios: ({1}) Videos: ({2})  -  Known Format: ({3}) UnKnown Format: ({4})", ListView1.Items.Count, mAudio, mVideo, mValid, mInValid)
                                    Catch exp As Exception
                                        TextBox_Info.Text = "Error while saving the text file!"
                                    End Try
                                Else
                                    TextBox_Info.Text = "Saving is Cancelled."
                                    TextBox_Info.Text = String.Format("Saving is [ Cancelled ]  -  Overall: ({0})  -  Audios: ({1}) Videos: ({2})  -  Known Format: ({3}) UnKnown Format: ({4})", ListView1.Items.Count, mAudio, mVideo, mValid, mInValid)
                                End If

                            End With

                        Else
                            ' Shown with the default OK button and no icon. No file dialog appears
                            ' and TextBox_Info is left unchanged.
                            MsgBox("There is no Good files!", , "Confirmation")
                        End If


                    Else


                        ' Index 2 keeps only flagged rows. If the combo box holds any other index,
                        ' none of the three branches runs and the click does nothing in
                        ' single-file mode.
                        If ComboBox_SaveMediaType.SelectedIndex = 2 Then  'Bad audios and videos

                            'this forloop to create BadMedia for saving
                            Dim mBadMedia As Integer = 0

                            Dim mOutputText As String = String.Empty
                            Dim mOutput As String = String.Empty
                            For mIndex As Integer = 0 To ListView1.Items.Count - 1
                                ' Or evaluates both colour comparisons, unlike OrElse. The result
                                ' is the same because the comparisons have no side effects, and a
                                ' row passes when it is either colour.
                                If ListView1.Items.Item(mIndex).ForeColor = Color.Red _
                                    Or ListView1.Items.Item(mIndex).ForeColor = Color.Orange Then
                                    ' Every row reaching this point is flagged, so the count
                                    ' equals the number of bad records written.
                                    mBadMedia = mBadMedia + 1
                                    'Assists the file name paths
                                    Dim mFile As String = ListView1.Items.Item(mIndex).SubItems.Item(11).Text
                                    ' Column reads match the other branches: subitem 1 is Format
                                    ' and subitem 11 is the path.
                                    Dim mFormat As String = ListView1.Items.Item(mIndex).SubItems.Item(1).Text
                                    Dim mCodec As String = ListView1.Items.Item(mIndex).SubItems.Item(2).Text
                                    Dim mDuration As String = ListView1.Items.Item(mIndex).SubItems.Item(3).Text
                                    Dim mBitrate As String = ListView1.Items.Item(mIndex).SubItems.Item(4).Text
                                    Dim mVideoFrameSize As String = ListView1.Items.Item(mIndex).SubItems.Item(5).Text
                                    Dim mFrameRate As String = ListView1.Items.Item(mIndex).SubItems.Item(6).Text
                                    Dim mAspectRatio As String = ListView1.Items.Item(mIndex).SubItems.Item(7).Text
                                    Dim mChannel As String = ListView1.Items.Item(mIndex).SubItems.Item(8).Text
                                    Dim mSamplingRate As String = ListView1.Items.Item(mIndex).SubItems.Item(9).Text
                                    Dim mFileSize As String = ListView1.Items.Item(mIndex).SubItems.Item(10).Text

                                    ' Labelling uses the same space-only trim. A path made only of
                                    ' spaces would go into the record unchanged.
                                    If mFile.Trim(" "c) <> String.Empty Then
                                        mFile = FormatString("File") & " = " & mFile & vbCrLf
                                    End If
                                    If mFormat.Trim(" "c) <> String.Empty Then
                                        mFormat = FormatString("Format") & " = " & mFormat & vbCrLf
                                    End If
                                    If mCodec.Trim(" "c) <> String.Empty Then
                                        mCodec = FormatString("Codec") & " = " & mCodec & vbCrLf
                                    End If
                                    If mDuration.Trim(" "c) <> String.Empty Then
                                        mDuration = FormatString("Duration") & " = " & mDuration & vbCrLf
                                    End If
                                    If mBitrate.Trim(" "c) <> String.Empty Then
                                        mBitrate = FormatString("BitRate") & " = " & mBitrate & vbCrLf
                                    End If
                                    If mVideoFrameSize.Trim(" "c) <> String.Empty Then
                                        mVideoFrameSize = FormatString("FrameSize") & " = " & mVideoFrameSize & vbCrLf
                                    End If
                                    If mFrameRate.Trim(" "c) <> String.Empty Then
                                        mFrameRate = FormatString("FrameRate") & " = " & mFrameRate & vbCrLf
                                    End If
                                    If mAspectRatio.Trim(" "c) <> String.Empty Then
                                        mAspectRatio = FormatString("AspectRatio") & " = " & mAspectRatio & vbCrLf
                                    End If
                                    If mChannel.Trim(" "c) <> String.Empty Then
                                        mChannel = FormatString("Channel") & " = " & mChannel & vbCrLf
                                    End If
                                    If mSamplingRate.Trim(" "c) <> String.Empty Then
                                        mSamplingRate = FormatString("SamplingRate") & " = " & mSamplingRate & vbCrLf
                                    End If
                                    If mFileSize.Trim(" "c) <> String.Empty Then
                                        mFileSize = FormatString("FileSize") & " = " & mFileSize & vbCrLf
                                    End If

                                    ' Status lines are kept in this branch because each written
                                    ' row carries exactly one of them.
                                    Dim mIncorrectExt As String = String.Empty
                                    ' Unlike the all-rows branch, no counter is raised here;
                                    ' mBadMedia was already increased when the row passed the
                                    ' filter.
                                    If ListView1.Items.Item(mIndex).ForeColor = Color.Orange Then
                                        mIncorrectExt = FormatString("Status") & " = Incorrect Extension!" & vbCrLf
                                    End If
                                    Dim mUnkownMediaInfo As String = String.Empty
                                    If ListView1.Items.Item(mIndex).ForeColor = Color.Red Then
                                        ' A Red row's record ends with this line, so readers can
                                        ' tell why it was listed as bad.
                                        mUnkownMediaInfo = FormatString("Status") & " = Unknown Media Length!" & vbCrLf
                                    End If


                                    ' Selective mode here works as in the other branches, but the
                                    ' status line is still appended even if every field box is
                                    ' unchecked.
                                    If ComboBox_SaveOutput.SelectedIndex = 1 Then
                                        If CheckBox_Format.Checked = True Then
                                            mOutput = mFormat
                                        Else
                                            mOutput = ""
                                        End If
                                        If CheckBox_Codec.Checked = True Then
                                            mOutput = mOutput & mCodec
                                        Else
                                            mOutput = mOutput & ""
                                        End If
                                        If CheckBox_Duration.Checked = True Then
                                            mOutput = mOutput & mDuration
                                        Else
                                            mOutput = mOutput & ""
                                        End If
                                        If CheckBox_Bitrate.Checked = True Then
                                            mOutput = mOutput & mBitrate
                                        Else
                                            mOutput = mOutput & ""
                                        End If
                                        If CheckBox_FrameSize.Checked = True Then
                                            mOutput = mOutput & mVideoFrameSize
                                        Else
                                            mOutput = mOutput & ""
                                        End If
                                        If CheckBox_FrameRate.Checked = True Then
                                            mOutput = mOutput & mFrameRate
                                        Else
                                            mOutput = mOutput & ""
                                        End If
                                        If CheckBox_AspectRatio.Checked = True Then
                                            mOutput = mOutput & mAspectRatio
                                        Else
                                            mOutput = mOutput & ""
                                        End If
                                        If CheckBox_Channel.Checked = True Then
                                            mOutput = mOutput & mChannel
                                        Else
                                            mOutput = mOutput & ""
                                        End If
                                        If CheckBox_SampleRate.Checked = True Then
                                            mOutput = mOutput & mSamplingRate
                                        Else
                                            mOutput = mOutput & ""
                                        End If
                                        If CheckBox_FileSize.Checked = True Then
                                            mOutput = mOutput & mFileSize
                                        Else
                                            mOutput = mOutput & ""
                                        End If

                                        ' Record: separator, blank line, File line, selected
                                        ' fields, status line, blank line.
                                        mOutputText = mOutputText & FormatStringSeperatore("=") & vbCrLf & vbCrLf & mFile & mOutput & mIncorrectExt & mUnkownMediaInfo & vbCrLf
                                    Else
                                        ' Full record with the status line last. For an Orange row
                                        ' with only Format filled, the lines are File, Format and
                                        ' the Incorrect Extension status.
                                        mOutputText = mOutputText & FormatStringSeperatore("=") & vbCrLf & vbCrLf & mFile & mFormat & mCodec & mDuration & mBitrate & mVideoFrameSize & mFrameRate & mAspectRatio & mChannel & mSamplingRate & mFileSize & mIncorrectExt & mUnkownMediaInfo & vbCrLf
                                    End If


                                End If

                            Next

                            ' With no flagged rows nothing is saved and the user is told so.
                            If mBadMedia > 0 Then

                                Dim fd As New SaveFileDialog
                                With fd
                                    .OverwritePrompt = True
                                    .RestoreDirectory = True
                                    .Title = "Save Bad or Incorrect media informations to a Text file:"
                                    ' Three flagged rows suggest
                                    ' "BatchMediaInfoSupporter_3_BadMedia.txt".
                                    .FileName = "BatchMediaInfoSupporter_" & mBadMedia & "_BadMedia.txt"
                                    .Filter = "BatchMediaInfoSupporter.txt (*.txt)|*.txt"
                                    If .ShowDialog = Windows.Forms.DialogResult.OK Then
                                        ' Closing separator, matching the other single-file
                                        ' reports.
                                        Dim mSeparator = FormatStringSeperatore("=")
                                        Try
                                            ' Replaces any existing file content. Errors fall
                                            ' through to the catch below and its single message.
                                            My.Computer.FileSystem.WriteAllText(.FileName, mOutputText & mSeparator, False, System.Text.Encoding.Unicode)
                                            TextBox_Info.Text = "Saving complete."
                                            ' Same summary format as the other branches; the
                                            ' counts cover all rows, not just the saved ones.
                                            TextBox_Info.Text = String.Format("Saving complete  -  Overall: ({0})  -  Audios: ({1}) Videos: ({2})  -  Known Format: ({3}) UnKnown Format: ({4})", ListView1.Items.Count, mAudio, mVideo, mValid, mInValid)
                                        Catch exp As Exception
                                            TextBox_Info.Text = "Error while saving the text file!"
                                        End Try
                                    Else
                                        TextBox_Info.Text = "Saving is Cancelled."
                                        TextBox_Info.Text = String.Format("Saving is [ Cancelled ]  -  Overall: ({0})  -  Audios: ({1}) Videos: ({2})  -  Known Format: ({3}) UnKnown Format: ({4})", ListView1.Items.Count, mAudio, mVideo, mValid, mInValid)
                                    End If

                                End With

                            Else
                                ' Reports the empty bad set with the default OK box; no dialog and
                                ' no file.
                                MsgBox("There is no Bad files!", , "Confirmation")
                            End If

                        End If

                    End If

                End If
            Else
                ' Single-file mode with an empty list stops here before any combo box is checked,
                ' so the media-type and output settings are never read.
                MsgBox("Please add at least one media file!", MsgBoxStyle.Exclamation, "Confirmation")
            End If

        Else    ' CheckBox_SaveToEachFile.Checked = True
            'For Mass Save
            'Saving to a batch of files based on file
            If ListView1.Items.Count > 0 Then
                ' In folder mode the folder is picked before the media type is looked at.
                ' Cancelling the folder dialog ends the handler without writing anything and
                ' without changing the status text.
                Dim fd As New FolderBrowserDialog
                With fd
                    .Description = "Select the output folder to save the files:"
                    ' Every branch below builds each output path from SelectedPath, so all per-row
                    ' files go into this single folder.
                    If .ShowDialog = Windows.Forms.DialogResult.OK Then

                        'Check the MediaType To Save
                        If ComboBox_SaveMediaType.SelectedIndex = 0 Then  'All
                            'if it's a Audio or Video
                            'this forloop to create BadMedia for saving
                            Dim mBadMedia As Integer = 0

                            Dim mOutputLoc As String = String.Empty
                            ' Holds one row's selected fields. It is reset for each row by the
                            ' Format test, as in single-file mode.
                            Dim mOutput As String = String.Empty
                            ' Each row is written to its own file inside the loop. A failed write
                            ' is recorded and the loop moves on to the next row.
                            For mIndex As Integer = 0 To ListView1.Items.Count - 1
                                'Assists the file name paths
                                Dim mFile As String = ListView1.Items.Item(mIndex).SubItems.Item(11).Text
                                Dim mFormat As String = ListView1.Items.Item(mIndex).SubItems.Item(1).Text
                                Dim mCodec As String = ListView1.Items.Item(mIndex).SubItems.Item(2).Text
                                Dim mDuration As String = ListView1.Items.Item(mIndex).SubItems.Item(3).Text
                                Dim mBitrate As String = ListView1.Items.Item(mIndex).SubItems.Item(4).Text
                                Dim mVideoFrameSize As String = ListView1.Items.Item(mIndex).SubItems.Item(5).Text
                                Dim mFrameRate As String = ListView1.Items.Item(mIndex).SubItems.Item(6).Text
                                Dim mAspectRatio As String = ListView1.Items.Item(mIndex).SubItems.Item(7).Text
                                Dim mChannel As String = ListView1.Items.Item(mIndex).SubItems.Item(8).Text
                                Dim mSamplingRate As String = ListView1.Items.Item(mIndex).SubItems.Item(9).Text
                                Dim mFileSize As String = ListView1.Items.Item(mIndex).SubItems.Item(10).Text

                                ' The output name must be built here, before mFile is turned into
                                ' the labelled File line. After that, GetFileName would see label
                                ' text instead of a path. "C:\Media\clip.mp4" saved to "D:\Out"
                                ' gives "D:\Out\clip.mp4.txt". An empty path gives "D:\Out\.txt".
                                ' Two rows with the same file name from different folders map to
                                ' one output file, and the later row's write replaces the earlier
                                ' one.
                                Dim mSavedName = fd.SelectedPath & "\" & Path.GetFileName(mFile) & ".txt"

                                ' Labels and line breaks follow the same blank rule as single-file
                                ' mode, so each output file has one line per non-blank field.
                                If mFile.Trim(" "c) <> String.Empty Then
                                    mFile = FormatString("File") & " = " & mFile & vbCrLf
                                End If
                                If mFormat.Trim(" "c) <> String.Empty Then
                                    mFormat = FormatString("Format") & " = " & mFormat & vbCrLf
                                End If
                                If mCodec.Trim(" "c) <> String.Empty Then
                                    mCodec = FormatString("Codec") & " = " & mCodec & vbCrLf
                                End If
                                If mDuration.Trim(" "c) <> String.Empty Then
                                    mDuration = FormatString("Duration") & " = " & mDuration & vbCrLf
                                End If
                                If mBitrate.Trim(" "c) <> String.Empty Then
                                    mBitrate = FormatString("BitRate") & " = " & mBitrate & vbCrLf
                                End If
                                If mVideoFrameSize.Trim(" "c) <> String.Empty Then
                                    mVideoFrameSize = FormatString("FrameSize") & " = " & mVideoFrameSize & vbCrLf
                                End If
                                If mFrameRate.Trim(" "c) <> String.Empty Then
                                    mFrameRate = FormatString("FrameRate") & " = " & mFrameRate & vbCrLf
                                End If
                                If mAspectRatio.Trim(" "c) <> String.Empty Then
                                    mAspectRatio = FormatString("AspectRatio") & " = " & mAspectRatio & vbCrLf
                                End If
                                If mChannel.Trim(" "c) <> String.Empty Then
                                    mChannel = FormatString("Channel") & " = " & mChannel & vbCrLf
                                End If
                                If mSamplingRate.Trim(" "c) <> String.Empty Then
                                    mSamplingRate = FormatString("SamplingRate") & " = " & mSamplingRate & vbCrLf
                                End If
                                If mFileSize.Trim(" "c) <> String.Empty Then
                                    mFileSize = FormatString("FileSize") & " = " & mFileSize & vbCrLf
                                End If

                                ' Mirrors the single-file all-rows branch. The status strings are
                                ' per row and start empty each time through the loop.
                                Dim mIncorrectExt As String = String.Empty
                                If ListView1.Items.Item(mIndex).ForeColor = Color.Orange Then
                                    ' Flagged rows are counted here, but in folder mode the count
                                    ' is not used for file names or messages.
                                    mBadMedia = mBadMedia + 1
                                    mIncorrectExt = FormatString("Status") & " = Incorrect Extension!" & vbCrLf
                                End If
                                Dim mUnkownMediaInfo As String = String.Empty
                                ' Red rows get the unknown-length status line in their own file.
                                If ListView1.Items.Item(mIndex).ForeColor = Color.Red Then
                                    mBadMedia = mBadMedia + 1
                                    mUnkownMediaInfo = FormatString("Status") & " = Unknown Media Length!" & vbCrLf
                                End If


                                ' Index 1 writes only the checked fields to each row's file. Any
                                ' other index writes all ten.
                                If ComboBox_SaveOutput.SelectedIndex = 1 Then
                                    If CheckBox_Format.Checked = True Then
                                        ' Assigning here clears the previous row's selection, so
                                        ' each file holds only its own row's fields.
                                        mOutput = mFormat
                                    Else
                                        mOutput = ""
                                    End If
                                    If CheckBox_Codec.Checked = True Then
                                        mOutput = mOutput & mCodec
                                    Else
                                        mOutput = mOutput & ""
                                    End If
                                    If CheckBox_Duration.Checked = True Then
                                        mOutput = mOutput & mDuration
                                    Else
                                        mOutput = mOutput & ""
                                    End If
                                    If CheckBox_Bitrate.Checked = True Then
                                        mOutput = mOutput & mBitrate
                                    Else
                                        mOutput = mOutput & ""
                                    End If
                                    If CheckBox_FrameSize.Checked = True Then
                                        mOutput = mOutput & mVideoFrameSize
                                    Else
                                        mOutput = mOutput & ""
                                    End If
                                    If CheckBox_FrameRate.Checked = True Then
                                        mOutput = mOutput & mFrameRate
                                    Else
                                        mOutput = mOutput & ""
                                    End If
                                    If CheckBox_AspectRatio.Checked = True Then
                                        mOutput = mOutput & mAspectRatio
                                    Else
                                        mOutput = mOutput & ""
                                    End If
                                    If CheckBox_Channel.Checked = True Then
                                        mOutput = mOutput & mChannel
                                    Else
                                        mOutput = mOutput & ""
                                    End If
                                    If CheckBox_SampleRate.Checked = True Then
                                        mOutput = mOutput & mSamplingRate
                                    Else
                                        mOutput = mOutput & ""
                                    End If
                                    ' FileSize is the last field appended, matching subitem 10 and
                                    ' the end of the column layout.
                                    If CheckBox_FileSize.Checked = True Then
                                        mOutput = mOutput & mFileSize
                                    Else
                                        mOutput = mOutput & ""
                                    End If

                                    ' Each write has its own Try, so one unwritable file does not
                                    ' stop the remaining rows from being saved.
                                    Try
                                        ' A per-row file has no separator and no surrounding blank
                                        ' lines. It is just the File line, the chosen fields and
                                        ' any status line. Passing False for append replaces an
                                        ' existing file of the same name.
                                        My.Computer.FileSystem.WriteAllText(mSavedName, mFile & mOutput & mIncorrectExt & mUnkownMediaInfo, False, System.Text.Encoding.Unicode)
                                    Catch ex As Exception

                                        ' Adds a row to ErrorDialog's list with the target path in
                                        ' the first column and the exception message in the
                                        ' second. The list is shown after the loop if it has any
                                        ' entries.
                                        ErrorDialog.ListView1.Items.Add(mSavedName).SubItems.Add(ex.Message)
                                        ' Each failure overwrites this text, so between failures
                                        ' it names the most recent file. It is replaced by the
                                        ' summary once the loop has finished.
                                        TextBox_Info.Text = "Error while saving ( " & Path.GetFileName(mFile) & " )"

                                    End Try
                                Else

                                    Try
                                        ' All-fields variant of the per-row write. The text layout
                                        ' is the same as the selective write with every box
                                        ' checked.
                                        My.Computer.FileSystem.WriteAllText(mSavedName, mFile & mFormat & mCodec & mDuration & mBitrate & mVideoFrameSize & mFrameRate & mAspectRatio & mChannel & mSamplingRate & mFileSize & mIncorrectExt & mUnkownMediaInfo, False, System.Text.Encoding.Unicode)
                                    Catch ex As Exception

                                        ' Logged the same way as a selective-mode failure, so both
                                        ' modes fill one error list.
                                        ErrorDialog.ListView1.Items.Add(mSavedName).SubItems.Add(ex.Message)
                                        TextBox_Info.Text = "Error while saving ( " & Path.GetFileName(mFile) & " )"

                                    End Try

                                End If


                            Next
                        Else

                            ' Only unflagged rows get files. Flagged rows are skipped entirely,
                            ' and no file is created or changed for them.
                            If ComboBox_SaveMediaType.SelectedIndex = 1 Then  'Good audios and videos

                                'this forloop to create GoodMedia for saving
                                Dim mGoodMedia As Integer = 0

                                Dim mOutputLoc As String = String.Empty
                                Dim mOutput As String = String.Empty
                                For mIndex As Integer = 0 To ListView1.Items.Count - 1

                                    ' Same good test as single-file mode: any ForeColor other than
                                    ' Red or Orange passes.
                                    If ListView1.Items.Item(mIndex).ForeColor <> Color.Red _
                                            AndAlso ListView1.Items.Item(mIndex).ForeColor <> Color.Orange Then
                                        ' Counted, but folder mode shows no message when the count
                                        ' stays at zero; the summary below is still displayed.
                                        mGoodMedia = mGoodMedia + 1
                                        'Assists the file name paths
                                        Dim mFile As String = ListView1.Items.Item(mIndex).SubItems.Item(11).Text
                                        ' Column layout as elsewhere: subitems 1 to 10 are the
                                        ' fields and 11 is the path.
                                        Dim mFormat As String = ListView1.Items.Item(mIndex).SubItems.Item(1).Text
                                        Dim mCodec As String = ListView1.Items.Item(mIndex).SubItems.Item(2).Text
                                        Dim mDuration As String = ListView1.Items.Item(mIndex).SubItems.Item(3).Text
                                        Dim mBitrate As String = ListView1.Items.Item(mIndex).SubItems.Item(4).Text
                                        Dim mVideoFrameSize As String = ListView1.Items.Item(mIndex).SubItems.Item(5).Text
                                        Dim mFrameRate As String = ListView1.Items.Item(mIndex).SubItems.Item(6).Text
                                        Dim mAspectRatio As String = ListView1.Items.Item(mIndex).SubItems.Item(7).Text
                                        Dim mChannel As String = ListView1.Items.Item(mIndex).SubItems.Item(8).Text
                                        Dim mSamplingRate As String = ListView1.Items.Item(mIndex).SubItems.Item(9).Text
                                        Dim mFileSize As String = ListView1.Items.Item(mIndex).SubItems.Item(10).Text

                                        ' As in the all-rows branch, the name is taken from the
                                        ' raw path before relabelling, so the output sits beside
                                        ' the other per-row files in the chosen folder.
                                        Dim mSavedName = fd.SelectedPath & "\" & Path.GetFileName(mFile) & ".txt"

                                        ' The File line is built after the name is fixed, so
                                        ' reordering these steps would break the output name.
                                        If mFile.Trim(" "c) <> String.Empty Then
                                            mFile = FormatString("File") & " = " & mFile & vbCrLf
                                        End If
                                        If mFormat.Trim(" "c) <> String.Empty Then
                                            mFormat = FormatString("Format") & " = " & mFormat & vbCrLf
                                        End If
                                        If mCodec.Trim(" "c) <> String.Empty Then
                                            mCodec = FormatString("Codec") & " = " & mCodec & vbCrLf
                                        End If
                                        If mDuration.Trim(" "c) <> String.Empty Then
                                            mDuration = FormatString("Duration") & " = " & mDuration & vbCrLf
                                        End If
                                        If mBitrate.Trim(" "c) <> String.Empty Then
                                            mBitrate = FormatString("BitRate") & " = " & mBitrate & vbCrLf
                                        End If
                                        If mVideoFrameSize.Trim(" "c) <> String.Empty Then
                                            mVideoFrameSize = FormatString("FrameSize") & " = " & mVideoFrameSize & vbCrLf
                                        End If
                                        If mFrameRate.Trim(" "c) <> String.Empty Then
                                            mFrameRate = FormatString("FrameRate") & " = " & mFrameRate & vbCrLf
                                        End If
                                        If mAspectRatio.Trim(" "c) <> String.Empty Then
                                            mAspectRatio = FormatString("AspectRatio") & " = " & mAspectRatio & vbCrLf
                                        End If
                                        If mChannel.Trim(" "c) <> String.Empty Then
                                            mChannel = FormatString("Channel") & " = " & mChannel & vbCrLf
                                        End If
                                        If mSamplingRate.Trim(" "c) <> String.Empty Then
                                            mSamplingRate = FormatString("SamplingRate") & " = " & mSamplingRate & vbCrLf
                                        End If
                                        If mFileSize.Trim(" "c) <> String.Empty Then
                                            mFileSize = FormatString("FileSize") & " = " & mFileSize & vbCrLf
                                        End If

                                        ' Index 1 selects fields by checkbox. There are no status
                                        ' lines here because good rows never carry one.
                                        If ComboBox_SaveOutput.SelectedIndex = 1 Then
                                            If CheckBox_Format.Checked = True Then
                                                ' Resets the selection for this row before the other
                                                ' fields are appended.
                                                mOutput = mFormat
                                            Else
                                                mOutput = ""
                                            End If
                                            If CheckBox_Codec.Checked = True Then
                                                mOutput = mOutput & mCodec
                                            Else
                                                mOutput = mOutput & ""
                                            End If
                                            If CheckBox_Duration.Checked = True Then
                                                mOutput = mOutput & mDuration
                                            Else
                                                mOutput = mOutput & ""
                                            End If
                                            If CheckBox_Bitrate.Checked = True Then
                                                mOutput = mOutput & mBitrate
                                            Else
                                                mOutput = mOutput & ""
                                            End If
                                            If CheckBox_FrameSize.Checked = True Then
                                                mOutput = mOutput & mVideoFrameSize
                                            Else
                                                mOutput = mOutput & ""
                                            End If
                                            If CheckBox_FrameRate.Checked = True Then
                                                mOutput = mOutput & mFrameRate
                                            Else
                                                mOutput = mOutput & ""
                                            End If
                                            If CheckBox_AspectRatio.Checked = True Then
                                                mOutput = mOutput & mAspectRatio
                                            Else
                                                mOutput = mOutput & ""
                                            End If
                                            If CheckBox_Channel.Checked = True Then
                                                mOutput = mOutput & mChannel
                                            Else
                                                mOutput = mOutput & ""
                                            End If
                                            If CheckBox_SampleRate.Checked = True Then
                                                mOutput = mOutput & mSamplingRate
                                            Else
                                                mOutput = mOutput & ""
                                            End If
                                            If CheckBox_FileSize.Checked = True Then
                                                mOutput = mOutput & mFileSize
                                            Else
                                                mOutput = mOutput & ""
                                            End If

                                            Try
                                                ' Writes the File line and the selected fields only.
                                                ' With every box unchecked, the file contains just
                                                ' the File line.
                                                My.Computer.FileSystem.WriteAllText(mSavedName, mFile & mOutput, False, System.Text.Encoding.Unicode)
                                            Catch ex As Exception

                                                ' Failures in the good branch go into the same error
                                                ' list and follow the same format as the other
                                                ' branches.
                                                ErrorDialog.ListView1.Items.Add(mSavedName).SubItems.Add(ex.Message)
                                                ' Shows the failing file's name until a later
                                                ' failure or the final summary replaces it.
                                                TextBox_Info.Text = "Error while saving ( " & Path.GetFileName(mFile) & " )"

                                            End Try
                                        Else

                                            ' Failures go to ErrorDialog as in the "All" branch.
                                            Try
                                                My.Computer.FileSystem.WriteAllText(mSavedName, mFile & mFormat & mCodec & mDuration & mBitrate & mVideoFrameSize & mFrameRate & mAspectRatio & mChannel & mSamplingRate & mFileSize, False, System.Text.Encoding.Unicode)
                                            Catch ex As Exception

                                                ErrorDialog.ListView1.Items.Add(mSavedName).SubItems.Add(ex.Message)
                                                TextBox_Info.Text = "Error while saving ( " & Path.GetFileName(mFile) & " )"

                                            End Try

                                        End If

                                    End If

                                Next

                            Else


                                ' Only Orange or Red rows get files. If the combo box index is not
                                ' 0, 1 or 2, no branch runs, no files are written, and the summary
                                ' below still reports that saving is complete.
                                If ComboBox_SaveMediaType.SelectedIndex = 2 Then  'Bad audios and videos

                                    'this forloop to create BadMedia for saving
                                    Dim mBadMedia As Integer = 0

                                    Dim mOutputLoc As String = String.Empty
                                    Dim mOutput As String = String.Empty
                                    For mIndex As Integer = 0 To ListView1.Items.Count - 1
                                        ' Or evaluates both sides. A row is written when its
                                        ' ForeColor is either flag colour.
                                        If ListView1.Items.Item(mIndex).ForeColor = Color.Red _
                                            Or ListView1.Items.Item(mIndex).ForeColor = Color.Orange Then
                                            ' This count is not used after the loop in folder
                                            ' mode.
                                            mBadMedia = mBadMedia + 1
                                            'Assists the file name paths
                                            Dim mFile As String = ListView1.Items.Item(mIndex).SubItems.Item(11).Text
                                            ' Same column reads as every other branch; subitem 11
                                            ' is read first as the path.
                                            Dim mFormat As String = ListView1.Items.Item(mIndex).SubItems.Item(1).Text
                                            Dim mCodec As String = ListView1.Items.Item(mIndex).SubItems.Item(2).Text
                                            Dim mDuration As String = ListView1.Items.Item(mIndex).SubItems.Item(3).Text
                                            Dim mBitrate As String = ListView1.Items.Item(mIndex).SubItems.Item(4).Text
                                            Dim mVideoFrameSize As String = ListView1.Items.Item(mIndex).SubItems.Item(5).Text
                                            Dim mFrameRate As String = ListView1.Items.Item(mIndex).SubItems.Item(6).Text
                                            Dim mAspectRatio As String = ListView1.Items.Item(mIndex).SubItems.Item(7).Text
                                            Dim mChannel As String = ListView1.Items.Item(mIndex).SubItems.Item(8).Text
                                            Dim mSamplingRate As String = ListView1.Items.Item(mIndex).SubItems.Item(9).Text
                                            Dim mFileSize As String = ListView1.Items.Item(mIndex).SubItems.Item(10).Text

                                            ' The name is built from the raw path before
                                            ' relabelling; "C:\Media\bad.avi" becomes
                                            ' "<folder>\bad.avi.txt".
                                            Dim mSavedName = fd.SelectedPath & "\" & Path.GetFileName(mFile) & ".txt"

                                            ' From here on mFile holds the labelled File line used
                                            ' in the file body.
                                            If mFile.Trim(" "c) <> String.Empty Then
                                                mFile = FormatString("File") & " = " & mFile & vbCrLf
                                            End If
                                            If mFormat.Trim(" "c) <> String.Empty Then
                                                mFormat = FormatString("Format") & " = " & mFormat & vbCrLf
                                            End If
                                            If mCodec.Trim(" "c) <> String.Empty Then
                                                mCodec = FormatString("Codec") & " = " & mCodec & vbCrLf
                                            End If
                                            If mDuration.Trim(" "c) <> String.Empty Then
                                                mDuration = FormatString("Duration") & " = " & mDuration & vbCrLf
                                            End If
                                            If mBitrate.Trim(" "c) <> String.Empty Then
                                                mBitrate = FormatString("BitRate") & " = " & mBitrate & vbCrLf
                                            End If
                                            If mVideoFrameSize.Trim(" "c) <> String.Empty Then
                                                mVideoFrameSize = FormatString("FrameSize") & " = " & mVideoFrameSize & vbCrLf
                                            End If
                                            If mFrameRate.Trim(" "c) <> String.Empty Then
                                                mFrameRate = FormatString("FrameRate") & " = " & mFrameRate & vbCrLf
                                            End If
                                            If mAspectRatio.Trim(" "c) <> String.Empty Then
                                                mAspectRatio = FormatString("AspectRatio") & " = " & mAspectRatio & vbCrLf
                                            End If
                                            If mChannel.Trim(" "c) <> String.Empty Then
                                                mChannel = FormatString("Channel") & " = " & mChannel & vbCrLf
                                            End If
                                            If mSamplingRate.Trim(" "c) <> String.Empty Then
                                                mSamplingRate = FormatString("SamplingRate") & " = " & mSamplingRate & vbCrLf
                                            End If
                                            If mFileSize.Trim(" "c) <> String.Empty Then
                                                mFileSize = FormatString("FileSize") & " = " & mFileSize & vbCrLf
                                            End If

                                            ' Each bad row's file gets exactly one status line,
                                            ' chosen by its colour.
                                            Dim mIncorrectExt As String = String.Empty
                                            If ListView1.Items.Item(mIndex).ForeColor = Color.Orange Then
                                                mIncorrectExt = FormatString("Status") & " = Incorrect Extension!" & vbCrLf
                                            End If
                                            Dim mUnkownMediaInfo As String = String.Empty
                                            If ListView1.Items.Item(mIndex).ForeColor = Color.Red Then
                                                ' Red rows are marked as having an unknown media
                                                ' length.
                                                mUnkownMediaInfo = FormatString("Status") & " = Unknown Media Length!" & vbCrLf
                                            End If


                                            ' In selective mode the status line is still written
                                            ' after the chosen fields.
                                            If ComboBox_SaveOutput.SelectedIndex = 1 Then
                                                If CheckBox_Format.Checked = True Then
                                                    ' This assignment starts the row's selection afresh.
                                                    mOutput = mFormat
                                                Else
                                                    mOutput = ""
                                                End If
                                                If CheckBox_Codec.Checked = True Then
                                                    mOutput = mOutput & mCodec
                                                Else
                                                    mOutput = mOutput & ""
                                                End If
                                                If CheckBox_Duration.Checked = True Then
                                                    mOutput = mOutput & mDuration
                                                Else
                                                    mOutput = mOutput & ""
                                                End If
                                                If CheckBox_Bitrate.Checked = True Then
                                                    mOutput = mOutput & mBitrate
                                                Else
                                                    mOutput = mOutput & ""
                                                End If
                                                If CheckBox_FrameSize.Checked = True Then
                                                    mOutput = mOutput & mVideoFrameSize
                                                Else
                                                    mOutput = mOutput & ""
                                                End If
                                                If CheckBox_FrameRate.Checked = True Then
                                                    mOutput = mOutput & mFrameRate
                                                Else
                                                    mOutput = mOutput & ""
                                                End If
                                                If CheckBox_AspectRatio.Checked = True Then
                                                    mOutput = mOutput & mAspectRatio
                                                Else
                                                    mOutput = mOutput & ""
                                                End If
                                                If CheckBox_Channel.Checked = True Then
                                                    mOutput = mOutput & mChannel
                                                Else
                                                    mOutput = mOutput & ""
                                                End If
                                                If CheckBox_SampleRate.Checked = True Then
                                                    mOutput = mOutput & mSamplingRate
                                                Else
                                                    mOutput = mOutput & ""
                                                End If
                                                If CheckBox_FileSize.Checked = True Then
                                                    mOutput = mOutput & mFileSize
                                                Else
                                                    mOutput = mOutput & ""
                                                End If

                                                Try
                                                    ' Body is File line, selected fields, then the
                                                    ' status line. There is no separator or trailing
                                                    ' blank line.
                                                    My.Computer.FileSystem.WriteAllText(mSavedName, mFile & mOutput & mIncorrectExt & mUnkownMediaInfo, False, System.Text.Encoding.Unicode)
                                                Catch ex As Exception

                                                    ' Logs the failing target path and the exception
                                                    ' message. The loop then continues with the next
                                                    ' flagged row.
                                                    ErrorDialog.ListView1.Items.Add(mSavedName).SubItems.Add(ex.Message)
                                                    TextBox_Info.Text = "Error while saving ( " & Path.GetFileName(mFile) & " )"

                                                End Try
                                            Else

                                                Try
                                                    ' Full-field body followed by the status line, in
                                                    ' the same order as the single-file bad report.
                                                    My.Computer.FileSystem.WriteAllText(mSavedName, mFile & mFormat & mCodec & mDuration & mBitrate & mVideoFrameSize & mFrameRate & mAspectRatio & mChannel & mSamplingRate & mFileSize & mIncorrectExt & mUnkownMediaInfo, False, System.Text.Encoding.Unicode)
                                                Catch ex As Exception

                                                    ' Same error logging as the selective write above.
                                                    ErrorDialog.ListView1.Items.Add(mSavedName).SubItems.Add(ex.Message)
                                                    TextBox_Info.Text = "Error while saving ( " & Path.GetFileName(mFile) & " )"

                                                End Try

                                            End If


                                        End If

                                    Next


                                End If

                            End If

                        End If

                        ' Runs after whichever branch ran, even if some writes failed or no branch
                        ' matched, so a message left by a failed write is always replaced here.
                        ' Overall counts every row in the list, not the number of files written.
                        TextBox_Info.Text = String.Format("Saving complete  -  Overall: ({0})  -  Audios: ({1}) Videos: ({2})  -  Known Format: ({3}) UnKnown Format: ({4})", ListView1.Items.Count, mAudio, mVideo, mValid, mInValid)

                        ' The error list appears only when at least one write failed.
                        If ErrorDialog.ListView1.Items.Count > 0 Then
                            ' Opens modally over this form, so the handler waits until the error
                            ' list is closed. The list keeps whatever entries it already held
                            ' together with the ones added during this save.
                            ErrorDialog.ShowDialog()
                        End If
                    End If
                End With
            Else
                ' Folder mode with an empty list reaches this message without opening the folder
                ' dialog.
                MsgBox("Please add at least one media file!", MsgBoxStyle.Exclamation, "Confirmation")
            End If

        End If

    End Sub

End Class
