Imports System.Reflection

Public Class SaveTests

    ''' <summary>
    ''' Types the path into the save dialog's editable combo box, the one with DropDown style, and
    ''' clicks Save; queue it before the action that opens the dialog.
    ''' </summary>
    Private Sub SaveFileAs(ByVal FilePath As String)
        WhenDialogOpens(Sub(Dialog)
                            ControlOf(Of ComboBox)(Dialog, Function(Box) Box.DropDownStyle = ComboBoxStyle.DropDown).Text = FilePath
                            ClickButton(Dialog, "Save")
                        End Sub)
    End Sub

    Private Sub ChooseFolder(ByVal Folder As String)
        WhenDialogOpens(Sub(Dialog)
                            Dim Tree As TreeView = ControlOf(Of TreeView)(Dialog, Function(View) True)
                            ' The folder dialog's tree holds its FolderBrowserDialog in the
                            ' private field parentDialog, so setting SelectedPath there picks the
                            ' folder without walking the tree.
                            CType(Tree.GetType().GetField("parentDialog", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Tree), FolderBrowserDialog).SelectedPath = Folder
                            ClickButton(Dialog, "OK")
                        End Sub)
    End Sub

    <Fact>
    Public Sub SaveAsWritesOneReportOfTheGoodRowsWithTheCheckedColumns()
        Dim Form As BatchMediaInfoSupporter = ListedForm()
        ' With these two indexes, the asserts below show the report keeps only rows of known
        ' formats and leaves out the Duration field.
        Form.ComboBox_SaveMediaType.SelectedIndex = 1
        Form.ComboBox_SaveOutput.SelectedIndex = 1
        Dim Report As String = Path.Combine(NewFolder(), "report.txt")
        SaveFileAs(Report)
        Click(Form.Button_SaveAs)
        ' The report is read as UTF-16, the encoding these asserts expect the form to write.
        Dim Saved As String = File.ReadAllText(Report, System.Text.Encoding.Unicode)
        ' Field names are padded to one width so the equals signs line up, and each line ends with
        ' CRLF.
        Assert.Contains("File                 = " & DataFile("tone.mp3") & vbCrLf & "Format               = MPEG Audio" & vbCrLf & "Codec                = MPA2L3" & vbCrLf, Saved)
        Assert.Contains("File                 = " & DataFile("clip.mkv"), Saved)
        Assert.DoesNotContain("notes.xyz", Saved)
        Assert.DoesNotContain("Duration", Saved)
        ' The report ends with a rule of 128 equals signs.
        Assert.EndsWith(New String("="c, 128), Saved)
    End Sub

    <Fact>
    Public Sub SaveSelectedWritesTheSelectedRowsWithTheirStatus()
        Dim Form As BatchMediaInfoSupporter = ListedForm()
        ' Index 2 is the non-media row, so only that row is saved.
        Form.ListView1.Items(2).Selected = True
        Dim Report As String = Path.Combine(NewFolder(), "selected.txt")
        ' Existing content checks that saving replaces the file rather than appending to it.
        File.WriteAllText(Report, "an earlier report", System.Text.Encoding.Unicode)
        ' The title limits this answer to a dialog titled Save; its OK lets the save go on over
        ' the existing file.
        WhenDialogOpens(Sub(Prompt) ClickButton(Prompt, "OK"), "Save")
        SaveFileAs(Report)
        Click(Form.SaveToTextFileToolStripMenuItem)
        Dim Saved As String = File.ReadAllText(Report, System.Text.Encoding.Unicode)
        Assert.Contains("Format               = XYZ!" & vbCrLf & "Status               = Unknown Media Length!" & vbCrLf, Saved)
        Assert.DoesNotContain("tone.mp3", Saved)
        Assert.DoesNotContain("an earlier report", Saved)
        Assert.Equal("Saving complete.", Form.TextBox_Info.Text)
    End Sub

    <Fact>
    Public Sub SaveAsWritesOneFilePerBadItemWithAllFields()
        Dim Form As BatchMediaInfoSupporter = ListedForm()
        ' Saving to each file, with media type index 2, writes one report per unknown-format row,
        ' named after the media file plus .txt.
        Form.CheckBox_SaveToEachFile.Checked = True
        Form.ComboBox_SaveMediaType.SelectedIndex = 2
        Form.ComboBox_SaveOutput.SelectedIndex = 0
        Dim Folder As String = NewFolder()
        ChooseFolder(Folder)
        Click(Form.Button_SaveAs)
        ' Only the non-media row gets a report, so the folder holds a single file.
        Assert.Equal({"notes.xyz.txt"}, Array.ConvertAll(Directory.GetFiles(Folder), Function(F) Path.GetFileName(F)))
        Assert.Contains("Status               = Unknown Media Length!", File.ReadAllText(Path.Combine(Folder, "notes.xyz.txt"), System.Text.Encoding.Unicode))
    End Sub

    <Fact>
    Public Sub ErrorDialogListsTheFilesThatCouldNotBeWritten()
        Dim Form As BatchMediaInfoSupporter = FormWithList()
        ' 250 letters plus ".mp3" plus ".txt" is 258 characters, which is past the usual
        ' 255-character name limit, so this report cannot be written.
        Dim LongName As String = New String("a"c, 250) & ".mp3"
        Form.GetMediaInfo(DataFile("tone.mp3"))
        ' UpdateListview adds an audio row directly, without reading a file, so the path need not
        ' exist.
        Form.UpdateListview("/media/" & LongName, "MPEG Audio", "", "", "", "", "", "", "", "", "", "AUDIO")
        Form.GetMediaInfo(DataFile("clip.mkv"))
        Form.CheckBox_SaveToEachFile.Checked = True
        ' Index 0 saves every row, so each of the three rows tries to write a report.
        Form.ComboBox_SaveMediaType.SelectedIndex = 0
        Dim Folder As String = NewFolder()
        ' A folder in the place of tone.mp3's report denies access; the long name is too long.
        Directory.CreateDirectory(Path.Combine(Folder, "tone.mp3.txt"))
        Dim Listed As String = ""
        Dim Copied As String = Nothing
        ChooseFolder(Folder)
        ' The program's ErrorDialog keeps its rows after it is closed; the test empties it again.
        WhenDialogOpens(Sub(Errors)
                            For Each Row As ListViewItem In CType(Errors, ErrorDialog).ListView1.Items
                                Listed &= Row.Text & vbCrLf
                            Next
                            ClickButton(Errors, "Copy")
                            Copied = Clipboard.GetText()
                            ClickButton(Errors, "Close")
                            CType(Errors, ErrorDialog).ListView1.Items.Clear()
                        End Sub, "Errors")
        Click(Form.Button_SaveAs)
        ' Failures are listed in row order; each is the chosen folder, a backslash, the media file
        ' name and .txt.
        Assert.Equal(Folder & "\tone.mp3.txt" & vbCrLf & Folder & "\" & LongName & ".txt" & vbCrLf, Listed)
        Assert.Equal(Listed, Copied)
        ' The two failures do not stop the rows after them, so the video's report is still
        ' written.
        Assert.True(File.Exists(Path.Combine(Folder, "clip.mkv.txt")))
    End Sub

End Class
