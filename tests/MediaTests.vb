''' <summary>
''' Runs GetMediaInfo on sample files and checks the row it appends: the cells for an audio and a
''' video file, a red row for a file that isn't media, an orange row and status message for a video
''' with the wrong extension, plus GetTypes and cancelling with Escape. Row takes the last item,
''' since each read appends one row.
''' </summary>
Public Class MediaTests

    Private Function Row(ByVal Form As BatchMediaInfoSupporter) As ListViewItem
        Return Form.ListView1.Items(Form.ListView1.Items.Count - 1)
    End Function

    <Fact>
    Public Sub AudioFileGetsItsRow()
        Dim Form As New BatchMediaInfoSupporter()
        Form.GetMediaInfo(DataFile("tone.mp3"))
        Dim Item As ListViewItem = Row(Form)
        Assert.Equal("tone.mp3", Item.Text)
        Assert.Equal("MPEG Audio", Item.SubItems(1).Text)
        Assert.Equal("MPA2L3", Item.SubItems(2).Text)
        Assert.Equal("00:00:01", Item.SubItems(3).Text)
        Assert.Equal("31 Kbps", Item.SubItems(4).Text)
        ' An audio row holds a note symbol in the frame-size cell in place of a size.
        Assert.Equal("♫", Item.SubItems(5).Text)
        Assert.Equal("1 channel", Item.SubItems(8).Text)
        Assert.Equal("22.05 kHz", Item.SubItems(9).Text)
        Assert.Equal("4.41 KiB", Item.SubItems(10).Text)
        ' Past the ten option columns, sub-item 11 keeps the full path and 12 the media kind.
        Assert.Equal(DataFile("tone.mp3"), Item.SubItems(11).Text)
        Assert.Equal("AUDIO", Item.SubItems(12).Text)
        Assert.Equal(Color.Black, Item.ForeColor)
    End Sub

    <Fact>
    Public Sub VideoFileGetsItsRow()
        Dim Form As New BatchMediaInfoSupporter()
        Form.GetMediaInfo(DataFile("clip.mkv"))
        Dim Item As ListViewItem = Row(Form)
        Assert.Equal("Matroska", Item.SubItems(1).Text)
        Assert.Equal("V_MPEG4/ISO/ASP", Item.SubItems(2).Text)
        Assert.Equal("00:00:01", Item.SubItems(3).Text)
        Assert.Equal("69 Kbps", Item.SubItems(4).Text)
        Assert.Equal("64 x 48", Item.SubItems(5).Text)
        Assert.Equal("5.000 FPS", Item.SubItems(6).Text)
        Assert.Equal("4:3", Item.SubItems(7).Text)
        Assert.Equal("1 channel", Item.SubItems(8).Text)
        Assert.Equal("22.05 kHz", Item.SubItems(9).Text)
        Assert.Equal("VIDEO", Item.SubItems(12).Text)
        ' A normal video row has 13 sub-items, but the orange row below reaches index 13, so a
        ' wrong-extension row carries one more cell for its status message.
        Assert.Equal(13, Item.SubItems.Count)
    End Sub

    <Fact>
    Public Sub FileThatIsNotMediaTurnsRed()
        Dim Folder As String = NewFolder()
        Dim FilePath As String = Path.Combine(Folder, "notes.xyz")
        File.WriteAllText(FilePath, "plain words, no media here")
        Dim Form As New BatchMediaInfoSupporter()
        Form.GetMediaInfo(FilePath)
        Dim Item As ListViewItem = Row(Form)
        ' The format cell shows the extension upper-cased with "!", and the kind cell adds that
        ' the length is unknown.
        Assert.Equal("XYZ!", Item.SubItems(1).Text)
        Assert.Equal("XYZ! - Unknown Media Length!", Item.SubItems(12).Text)
        Assert.Equal(Color.Red, Item.ForeColor)
    End Sub

    <Fact>
    Public Sub WrongExtensionTurnsOrangeWithFixExtensionsMessage()
        Dim FilePath As String = Path.Combine(NewFolder(), "clip.avi")
        File.Copy(DataFile("clip.mkv"), FilePath)
        Dim Form As New BatchMediaInfoSupporter()
        Form.GetMediaInfo(FilePath)
        Dim Item As ListViewItem = Row(Form)
        Assert.Equal(Color.Orange, Item.ForeColor)
        ' The message names the extension the content was detected as and the extensions that
        ' content may have, joined by backslashes.
        Assert.Equal("Status = Incorrect Extension!" & vbNewLine & "Detected = AVI" & vbNewLine & "Can be one of these = MKV\M2TS", Item.SubItems(13).Text)
    End Sub

    <Fact>
    Public Sub GetTypesTellsTheKindOfMedia()
        Dim TextFile As String = Path.Combine(NewFolder(), "notes.txt")
        File.WriteAllText(TextFile, "plain words")
        Assert.Equal("VIDEO", GetTypes(DataFile("clip.mkv")))
        Assert.Equal("AUDIO", GetTypes(DataFile("tone.mp3")))
        Assert.Equal("UNKNOWN", GetTypes(TextFile))
        ' A missing file gives this error text rather than an exception.
        Assert.Equal("Error: file not found!", GetTypes(TextFile & ".gone"))
    End Sub

    <Fact>
    Public Sub EscapeCancelsReadingTheRest()
        Dim Form As New BatchMediaInfoSupporter()
        ' Escape sets cancelling before any read, so GetMediaInfo adds no row and only reports
        ' that cancelling is under way.
        PressKey(Form, Keys.Escape)
        Form.GetMediaInfo(DataFile("tone.mp3"))
        Assert.Equal(0, Form.ListView1.Items.Count)
        Assert.Equal("Cancelling is in Progress... ( Please wait )", Form.TextBox_Info.Text)
    End Sub

End Class
