''' <summary>
''' Tests the actions on the form's list rows: select-all, removal with a confirmation, the
''' double-click explanation, opening a file's location and clearing. Most tests start from
''' ListedForm, which gives three rows in this order: an audio file, a video file and a non-media
''' file. The tests drive the form by raising its protected handlers and ProcessCmdKey. Every
''' confirmation box is answered by a timer that must be queued before the action that opens the
''' box, because the modal box blocks the test until it is clicked. Results are read from the rows,
''' from TextBox_Info and from private counters through FieldOf.
''' </summary>
Public Class RowActionTests

    ''' <summary>
    ''' Queues a click on the named button of the next modal dialog, so call it before the action
    ''' whose confirmation would otherwise block.
    ''' </summary>
    Private Sub Answer(ByVal Button As String)
        WhenDialogOpens(Sub(Dialog) ClickButton(Dialog, Button))
    End Sub

    <Fact>
    Public Sub ControlASelectsAllRows()
        Dim Form As BatchMediaInfoSupporter = ListedForm()
        ' The modifier and the key are combined into one Keys value, as ProcessCmdKey receives
        ' them, so all three rows end up selected.
        PressKey(Form, Keys.Control Or Keys.A)
        Assert.Equal(3, Form.ListView1.SelectedItems.Count)
    End Sub

    <Fact>
    Public Sub RemoveSelectedLowersTheCountsOfItsKind()
        Dim Form As BatchMediaInfoSupporter = ListedForm()
        Form.ListView1.Items(1).Selected = True
        ' Answering No first shows that a cancelled confirmation leaves all three rows in place.
        Answer("No")
        Click(Form.RemoveFromListToolStripMenuItem)
        Assert.Equal(3, Form.ListView1.Items.Count)
        Answer("Yes")
        Click(Form.RemoveFromListToolStripMenuItem)
        ' Removing index 1, the video row, leaves the audio row and the non-media row in their
        ' original order.
        Assert.Equal({"tone.mp3", "notes.xyz"}, {Form.ListView1.Items(0).Text, Form.ListView1.Items(1).Text})
        ' From 3 rows with 1 audio, 1 video, 2 known and 1 unknown, removing the video row gives 2
        ' overall, 0 videos and 1 known, so only the removed row's kinds drop.
        Assert.Equal("[ Done ]  -  Overall: (2)  -  Audios: (1) Videos: (0)  -  Known Format: (1) UnKnown Format: (1)", Form.TextBox_Info.Text)
    End Sub

    <Fact>
    Public Sub DeleteKeyRemovesAndTheLastRowResetsTheCounts()
        Dim Form As BatchMediaInfoSupporter = FormWithList()
        Form.GetMediaInfo(DataFile("tone.mp3"))
        Form.ListView1.Items(0).Selected = True
        Answer("Yes")
        PressKey(Form, Keys.Delete)
        Assert.Equal(0, Form.ListView1.Items.Count)
        ' Removing the last row puts the info text back to its empty-list placeholder.
        Assert.Equal("...", Form.TextBox_Info.Text)
        Form.GetMediaInfo(DataFile("clip.mkv"))
        ' A count of 1 after one new file shows the counters were reset to zero, not left over
        ' from the removed row.
        Assert.Equal(1, FieldOf(Form, "mValid"))
    End Sub

    <Fact>
    Public Sub DoubleClickTellsWhyARowIsRedOrOrange()
        Dim Form As BatchMediaInfoSupporter = ListedForm()
        ' A Matroska file copied under an .avi name gives a row whose extension does not match its
        ' format.
        Dim WrongExtension As String = Path.Combine(NewFolder(), "clip.avi")
        File.Copy(DataFile("clip.mkv"), WrongExtension)
        Form.GetMediaInfo(WrongExtension)
        ' Index 2 is the non-media row, and index 3 is the mismatched copy, which GetMediaInfo
        ' appends after the three listed rows.
        For Each Index As Integer In {2, 3}
            Dim Message As String = Nothing
            ' Clearing first leaves exactly one selected row, so the double-click explains that
            ' row only.
            Form.ListView1.SelectedItems.Clear()
            Form.ListView1.Items(Index).Selected = True
            WhenDialogOpens(Sub(Dialog)
                                Message = MessageOf(Dialog)
                                ClickButton(Dialog, "OK")
                            End Sub)
            Raise(Form.ListView1, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
            Assert.Equal(If(Index = 2, "XYZ! - Unknown Media Length!", Form.FixExtensions(WrongExtension, "Matroska")), Message)
        Next
    End Sub

    <Fact>
    Public Sub OpenFileLocationAsksExplorerToSelectTheFile()
        Dim Bin As String = NewFolder()
        Dim Asked As String = Path.Combine(Bin, "asked")
        ' A shell script named explorer writes the arguments it gets into Asked, and its final
        ' line feed shows the write is complete.
        File.WriteAllText(Path.Combine(Bin, "explorer"), "#!/bin/sh" & vbLf & "echo ""$*"" > '" & Asked & "'" & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(Bin, "explorer")).WaitForExit()
        ' Putting the script folder first on PATH makes the form's launch of explorer find this
        ' script.
        Environment.SetEnvironmentVariable("PATH", Bin & Path.PathSeparator & Environment.GetEnvironmentVariable("PATH"))
        Dim Form As BatchMediaInfoSupporter = ListedForm()
        Form.ListView1.Items(0).Selected = True
        Click(Form.OpenFileLocationToolStripMenuItem)
        Dim Deadline As Date = Now.AddSeconds(10)
        ' The process runs on its own, so the test polls for the finished line for up to ten
        ' seconds.
        While Not (File.Exists(Asked) AndAlso File.ReadAllText(Asked).EndsWith(vbLf)) AndAlso Now < Deadline
            Threading.Thread.Sleep(10)
        End While
        ' The form passes explorer one argument: "/select," joined to the selected file's full
        ' path.
        Assert.Equal("/select," & DataFile("tone.mp3"), File.ReadAllText(Asked).Trim())
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheListAndItsCounts()
        Dim Form As BatchMediaInfoSupporter = ListedForm()
        Answer("Yes")
        Click(Form.ClearListToolStripMenuItem)
        Assert.Equal(0, Form.ListView1.Items.Count)
        ' Clearing also zeroes all four counters: audio, video, valid and invalid.
        Assert.Equal({0, 0, 0, 0}, {FieldOf(Form, "mAudio"), FieldOf(Form, "mVideo"), FieldOf(Form, "mValid"), FieldOf(Form, "mInValid")})
        Assert.Equal("...", Form.TextBox_Info.Text)
    End Sub

End Class
