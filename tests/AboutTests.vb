Public Class AboutTests

    <Fact>
    Public Sub AboutShowsNameVersionAndCopyrightAndOKClosesIt()
        Dim Dialog As New About()
        Dialog.Show()
        Assert.Equal("Batch Media Info Supporter" & vbNewLine & "Version " & GetType(About).Assembly.GetName().Version.ToString() & vbNewLine & vbNewLine & "Copyright (c) 2012 EVNEFEN", Dialog.Label_About.Text)
        Click(Dialog.Button_OK)
        Assert.False(Dialog.Visible)
    End Sub

End Class
