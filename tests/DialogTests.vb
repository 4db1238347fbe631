''' <summary>
''' Checks the About and Donate dialogs' text and that OK hides them, and that a support link which
''' cannot open shows an error box telling another way to donate.
''' </summary>
Public Class DialogTests

    <Fact>
    Public Sub AboutShowsNameVersionAndCopyrightAndOKClosesIt()
        Dim Dialog As New About()
        Dialog.Show()
        Assert.Equal("Batch Media Info Supporter" & vbNewLine & "Version " & GetType(About).Assembly.GetName().Version.ToString() & vbNewLine & vbNewLine & "Copyright (c) 2012 EVNEFEN", Dialog.Label_About.Text)
        Click(Dialog.Button_OK)
        Assert.False(Dialog.Visible)
    End Sub

    <Fact>
    Public Sub DonateShowsItsMessageAndOKClosesIt()
        Dim Dialog As New Donate()
        Dialog.Show()
        Assert.StartsWith("Batch Media Info Supporter is freeware.", Dialog.Label1.Text)
        Click(Dialog.Button_OK)
        Assert.False(Dialog.Visible)
    End Sub

    <Fact>
    Public Sub SupportLinkThatCannotOpenTellsAnotherWayToDonate()
        Dim Form As New BatchMediaInfoSupporter()
        Dim Message As String = Nothing
        ' The handler is registered before the link click so it can read and dismiss the modal
        ' "Error Openning URL" box; without it the click would wait on the box.
        WhenDialogOpens(Sub(Dialog)
                            Message = MessageOf(Dialog)
                            ClickButton(Dialog, "OK")
                        End Sub, "Error Openning URL")
        Raise(Form.LinkLabel_Link, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(Form.LinkLabel_Link.Links(0)))
        Assert.Contains("If you want to donate and this error appeared", Message)
    End Sub

End Class
