''' <summary>
''' Tests startup: the application object creating the main window, the fade-in timer, the licence
''' dialog raised from Shown, and declining that licence. The licence tests use the program's
''' default form instance, because the dialog reads the main window through it. Each sets
''' XDG_CONFIG_HOME to a new folder, which on Unix redirects ApplicationData, where the .lic file is
''' kept, so no earlier licence answer carries over.
''' </summary>
Public Class StartTests

    Private ReadOnly Program As Global.BatchMediaInfoSupporter.My.MyProject.MyForms = Global.BatchMediaInfoSupporter.My.MyProject.Forms

    <Fact>
    Public Sub ApplicationOpensTheMainWindow()
        Dim App As New Global.BatchMediaInfoSupporter.My.MyApplication()
        ' OnCreateMainForm sets the main form, and the protected MainForm getter is then read by
        ' reflection.
        Raise(App, "OnCreateMainForm")
        Assert.IsType(Of BatchMediaInfoSupporter)(Raise(App, "get_MainForm"))
    End Sub

    <Fact>
    Public Sub FadeInTimerRaisesTheOpacityUntilTheWindowIsOpaque()
        Dim Form As New BatchMediaInfoSupporter()
        Form.Timer_FadeIn.Enabled = True
        Raise(Form.Timer_FadeIn, "OnTick", EventArgs.Empty)
        ' One tick raises the opacity from zero by 0.05, so twenty ticks reach 1.0, and the timer
        ' then turns itself off.
        Assert.Equal(0.05, Form.Opacity, 2)
        For Tick As Integer = 2 To 20
            Raise(Form.Timer_FadeIn, "OnTick", EventArgs.Empty)
        Next
        Assert.Equal(1.0, Form.Opacity)
        Assert.False(Form.Timer_FadeIn.Enabled)
    End Sub

    ''' <summary>
    ''' The licence dialog reads the main window through the program's default form, as Shown does.
    ''' The .lic file goes under a new ApplicationData folder.
    ''' </summary>
    <Fact>
    Public Sub ShownWritesReadmeAndLicenceAndAcceptWritesTheLicFile()
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", NewFolder())
        Dim Main As BatchMediaInfoSupporter = Program.BatchMediaInfoSupporter
        Dim Title As String = Nothing
        WhenDialogOpens(Sub(Dialog)
                            Title = Dialog.Text
                            ClickButton(Dialog, "Accept")
                        End Sub)
        Raise(Main, "OnShown", EventArgs.Empty)
        Assert.Equal("License", Title)
        ' Accepting writes "Accepted" to the file at StoreSettingsPath.
        Assert.Equal("Accepted", File.ReadAllText(Main.StoreSettingsPath))
        Dim Folder As String = Global.BatchMediaInfoSupporter.My.MyProject.Application.Info.DirectoryPath
        Assert.StartsWith("Batch Media Info Supporter (BMIS) Copyright (c) 2012 EVNEFEN", File.ReadAllText(Path.Combine(Folder, "License.txt")))
        Assert.StartsWith("Batch Media Info Supporter (BMIS) Copyright (c) 2012 EVNEFEN", File.ReadAllText(Path.Combine(Folder, "Readme.txt")))
    End Sub

    <Fact>
    Public Sub DeclineDeletesTheLicFileAndClosesTheProgram()
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", NewFolder())
        Dim Main As BatchMediaInfoSupporter = Program.BatchMediaInfoSupporter
        Dim LicFile As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "BatchMediaInfoSupporter", "BatchMediaInfoSupporter.lic")
        Directory.CreateDirectory(Path.GetDirectoryName(LicFile))
        ' A .lic file that does not hold "Accepted" makes LoadLic show the licence dialog.
        File.WriteAllText(LicFile, "Not accepted")
        WhenDialogOpens(Sub(Dialog) ClickButton(Dialog, "Decline"))
        Main.LoadLic()
        Assert.False(File.Exists(LicFile))
        ' Declining closes the main form, which disposes it.
        Assert.True(Main.IsDisposed)
    End Sub

End Class
