''' <summary>
''' Checks the column behaviour of the main form's list view: each option check box sets its
''' column's width, auto-resize keeps hidden columns at zero, and header clicks sort the rows and
''' put an arrow on the sorted header. Each test builds a fresh form and fills rows through
''' UpdateListview.
''' </summary>
Public Class ColumnTests

    <Fact>
    Public Sub EachCheckBoxHidesAndShowsItsColumn()
        Dim Form As New BatchMediaInfoSupporter()
        Dim Boxes As CheckBox() = {Form.CheckBox_Format, Form.CheckBox_Codec, Form.CheckBox_Duration, Form.CheckBox_Bitrate, Form.CheckBox_FrameSize,
                                   Form.CheckBox_FrameRate, Form.CheckBox_AspectRatio, Form.CheckBox_Channel, Form.CheckBox_SampleRate, Form.CheckBox_FileSize}
        ' Box Index - 1 drives column Index because column 0 is the file name and has no box; a
        ' checked Format column is 150 pixels wide, the others 100, and unchecking sets each back
        ' to 0.
        For Index As Integer = 1 To 10
            Boxes(Index - 1).Checked = True
            Assert.Equal(If(Index = 1, 150, 100), Form.ListView1.Columns(Index).Width)
            Boxes(Index - 1).Checked = False
            Assert.Equal(0, Form.ListView1.Columns(Index).Width)
        Next
    End Sub

    <Fact>
    Public Sub AutoResizeKeepsHiddenColumnsHidden()
        Dim Form As New BatchMediaInfoSupporter()
        Form.UpdateListview("/media/a-rather-long-file-name.mp3", "MPEG Audio", "", "", "", "", "", "", "", "", "", "AUDIO")
        ' Column 3 must stay at 0 width through the auto-resize, while column 0 must change to
        ' something other than 246.
        Form.CheckBox_AutoResize.Checked = True
        Assert.Equal(0, Form.ListView1.Columns(3).Width)
        Assert.NotEqual(246, Form.ListView1.Columns(0).Width)
    End Sub

    ''' <summary>
    ''' Reads sub-item Index of every row in the list's current order, so a sort can be checked as
    ''' one array.
    ''' </summary>
    Private Function Column(ByVal Form As BatchMediaInfoSupporter, ByVal Index As Integer) As String()
        Dim Cells As New List(Of String)
        For Each Item As ListViewItem In Form.ListView1.Items
            Cells.Add(Item.SubItems(Index).Text)
        Next
        Return Cells.ToArray()
    End Function

    <Fact>
    Public Sub HeaderClicksSortAscendingThenDescending()
        Dim Form As BatchMediaInfoSupporter = FormWithList()
        ' Bit rates 10, 9 and 100 sort differently as text than as numbers, so the ascending order
        ' 9, 10, 100 shows this column is compared numerically.
        For Each Values As String() In {New String() {"b.mp3", "10"}, New String() {"c.mp3", "9"}, New String() {"a.mp3", "100"}}
            Form.UpdateListview("/media/" & Values(0), "MPEG Audio", "", "", Values(1), "", "", "", "", "", "", "AUDIO")
        Next
        Raise(Form.ListView1, "OnColumnClick", New ColumnClickEventArgs(4))
        Assert.Equal({"9", "10", "100"}, Column(Form, 4))
        Assert.Equal("▲ Bit Rate", Form.ListView1.Columns(4).Text)
        Raise(Form.ListView1, "OnColumnClick", New ColumnClickEventArgs(4))
        Assert.Equal({"100", "10", "9"}, Column(Form, 4))
        Assert.Equal("▼ Bit Rate", Form.ListView1.Columns(4).Text)
        ' Sorting another column takes the arrow off the Bit Rate header, so only one header is
        ' marked at a time.
        Raise(Form.ListView1, "OnColumnClick", New ColumnClickEventArgs(0))
        Assert.Equal({"a.mp3", "b.mp3", "c.mp3"}, Column(Form, 0))
        Assert.Equal("▲ Filename", Form.ListView1.Columns(0).Text)
        Assert.Equal("Bit Rate", Form.ListView1.Columns(4).Text)
    End Sub

End Class
