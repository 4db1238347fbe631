''' <summary>
''' Exercises how the main form takes in dropped files: which files each drag-drop mode collects
''' from a folder tree, how the mode sets its flags and the extension box, that box's key filter and
''' Default button, skipping a file listed twice, and the whole background run from drop to the Done
''' summary, closing mid-run included. Tests that end in a modal box register a WhenDialogOpens
''' handler first, then pump messages until it fires or 30 seconds pass.
''' </summary>
Public Class DragDropTests

    <Fact>
    Public Sub ProcessDirectoryCollectsTheFilesOfEachMode()
        Dim Folder As String = NewFolder()
        Directory.CreateDirectory(Path.Combine(Folder, "sub"))
        ' Backslashes are swapped for the platform separator so the subfolder files land in the
        ' same place on every system.
        For Each Name As String In {"a.mp3", "b.MKV", "c.txt", "sub\d.wav", "sub\e.avi"}
            File.WriteAllText(Path.Combine(Folder, Name.Replace("\", Path.DirectorySeparatorChar)), "x")
        Next
        ' Rows follow SelectedIndex 0 to 4: audio and video, audio only, video only, all files,
        ' and only the extensions in the box, here "txt,wav"; b.MKV being taken shows extensions
        ' match regardless of case.
        Dim Expected As String()() = {
            New String() {"a.mp3", "b.MKV", "d.wav", "e.avi"},
            New String() {"a.mp3", "d.wav"},
            New String() {"b.MKV", "e.avi"},
            New String() {"a.mp3", "b.MKV", "c.txt", "d.wav", "e.avi"},
            New String() {"c.txt", "d.wav"}}
        For Mode As Integer = 0 To 4
            Dim Form As New BatchMediaInfoSupporter()
            Form.ComboBox_DragDrop.SelectedIndex = Mode
            Form.TextBox_Extensions.Text = "txt,wav"
            Form.ProcessDirectory(Folder)
            Assert.Equal(Expected(Mode), Dropped(Form))
        Next
    End Sub

    <Fact>
    Public Sub DroppedFolderIsReadAndSummedUp()
        Dim Folder As String = NewFolder()
        Directory.CreateDirectory(Path.Combine(Folder, "sub"))
        File.Copy(DataFile("tone.mp3"), Path.Combine(Folder, "tone.mp3"))
        ' clip.mkv copied as clip.avi is a video with the wrong extension, which the summary
        ' counts as one Incorrect Extension; notes.txt is not among the overall two files.
        File.Copy(DataFile("clip.mkv"), Path.Combine(Folder, "sub", "clip.avi"))
        File.WriteAllText(Path.Combine(Folder, "notes.txt"), "plain words")
        Dim Form As BatchMediaInfoSupporter = FormWithList()
        Dim Summary As String = Nothing
        WhenDialogOpens(Sub(Dialog)
                            Dim Done As DoneDialog = CType(Dialog, DoneDialog)
                            Summary = Done.Label_Overall_Result.Text & " | " & Done.Label_KnownMedia_Result.Text & " | " & Done.Label_UnKnownMedia_Result.Text
                            ClickButton(Dialog, "OK")
                        End Sub, "Done")
        Raise(Form.ListView1, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.FileDrop, New String() {Folder}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
        ' The run happens on a background worker, so DoEvents lets the UI thread finish it and
        ' show Done; the deadline keeps a stalled run from holding the test forever.
        Dim Deadline As Date = Now.AddSeconds(30)
        While Summary Is Nothing AndAlso Now < Deadline
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        Assert.Equal("002 | 002  -  ( 001 Audio - 001 Video ) | 000  -  ( 001 Incorrect Extension )", Summary)
        Assert.Equal("[ Done ]  -  Overall: (2)  -  Audios: (1) Videos: (1)  -  Known Format: (2) UnKnown Format: (0)", Form.TextBox_Info.Text)
        Assert.True(Form.Button_SaveAs.Enabled)
    End Sub

    <Fact>
    Public Sub DragDropModeSetsItsFlagAndTheExtensionBox()
        Dim Form As New BatchMediaInfoSupporter()
        For Mode As Integer = 0 To 4
            Form.ComboBox_DragDrop.SelectedIndex = Mode
            ' Exactly one of the five flags is true, the one at the selected index, and only mode
            ' 4 enables the extension box and its Default button.
            Assert.Equal({Mode = 0, Mode = 1, Mode = 2, Mode = 3, Mode = 4}, {Form.AudiosVideos, Form.AudiosOnly, Form.VideosOnly, Form.AllFiles, Form.OnlyTheseExt})
            Assert.Equal(Mode = 4, Form.TextBox_Extensions.Enabled)
            Assert.Equal(Mode = 4, Form.Button_Default.Enabled)
        Next
    End Sub

    <Fact>
    Public Sub DefaultButtonPutsTheExtensionListBack()
        Dim Form As New BatchMediaInfoSupporter()
        Dim DefaultList As String = Form.TextBox_Extensions.Text
        Form.TextBox_Extensions.Text = "xyz"
        Click(Form.Button_Default)
        Assert.Equal(DefaultList, Form.TextBox_Extensions.Text)
    End Sub

    <Fact>
    Public Sub ExtensionBoxTakesOnlyLettersDigitsCommaAndBackspace()
        Dim Form As New BatchMediaInfoSupporter()
        ' Letters, digits, comma and backspace pass through with Handled false; period, semicolon
        ' and space are swallowed.
        For Each Key As Char In "aZ7," & vbBack & ". ;"
            Dim Press As New KeyPressEventArgs(Key)
            Raise(Form.TextBox_Extensions, "OnKeyPress", Press)
            Assert.Equal(".; ".Contains(Key), Press.Handled)
        Next
    End Sub

    <Fact>
    Public Sub FileAlreadyListedIsSkipped()
        Dim Form As New BatchMediaInfoSupporter()
        ' The same path is put in DroppedList twice, and the DoWork handler is called directly, so
        ' the second entry meets the duplicate check and only one row is added.
        CType(FieldOf(Form, "DroppedList"), ListBox).Items.AddRange({DataFile("tone.mp3"), DataFile("tone.mp3")})
        Raise(Form, "BackgroundWorker_GettingMediaInfos_DoWork", Form, New ComponentModel.DoWorkEventArgs(Nothing))
        Assert.Equal(1, Form.ListView1.Items.Count)
        Assert.Equal("File is already added in the list!", Form.TextBox_Info.Text)
    End Sub

    ''' <summary>
    ''' Closing while a dropped file is read asks first: Yes cancels the run and lets the window
    ''' close, No keeps it open. The run is held until the question is answered.
    ''' </summary>
    <Fact>
    Public Sub ClosingDuringARunClosesOnYesAndStaysOpenOnNo()
        For Each Choice As String In {"Yes", "No"}
            Dim Form As BatchMediaInfoSupporter = FormWithList()
            Dim Held As New Threading.ManualResetEvent(False)
            Dim Done As Boolean = False
            ' This extra handler blocks the adding worker until Held is set, so the run is still
            ' going when closing is asked.
            AddHandler Form.BackgroundWorker_AddingFiles.DoWork, Sub() Held.WaitOne()
            WhenDialogOpens(Sub(Dialog) ClickButton(Dialog, Choice), "Confirmation")
            Raise(Form.ListView1, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.FileDrop, New String() {DataFile("tone.mp3")}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
            Dim Closing As New FormClosingEventArgs(CloseReason.UserClosing, False)
            ' Yes lets the close go ahead and sets IsCancel to stop the run; No cancels the close
            ' and leaves IsCancel false.
            Raise(Form, "OnFormClosing", Closing)
            Assert.Equal(Choice = "No", Closing.Cancel)
            Assert.Equal(Choice = "Yes", FieldOf(Form, "IsCancel"))
            WhenDialogOpens(Sub(Dialog)
                                Done = True
                                ClickButton(Dialog, "OK")
                            End Sub, "Done")
            ' Releasing the worker lets the run end with the Done box, whose handler ends the wait
            ' loop.
            Held.Set()
            Dim Deadline As Date = Now.AddSeconds(30)
            While Not Done AndAlso Now < Deadline
                Application.DoEvents()
                Threading.Thread.Sleep(10)
            End While
        Next
        ' Removes BatchMediaInfoSupporter.ini from the application folder after both rounds, so
        ' nothing these runs saved is left for other tests.
        File.Delete(Path.Combine(Global.BatchMediaInfoSupporter.My.MyProject.Application.Info.DirectoryPath, "BatchMediaInfoSupporter.ini"))
    End Sub

End Class
