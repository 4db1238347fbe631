''' <summary>
''' Checks that settings survive a restart. One form changes every check box, the combo boxes and
''' the extensions text, and raising its FormClosing handler writes them to the ini file. A second
''' form's LoadSettings then reads them back. The ini is deleted before the test and again in
''' Finally, so no earlier file can supply the values and none is left for other tests.
''' </summary>
Public Class SettingsTests

    ''' <summary>
    ''' Closing saves the settings to BatchMediaInfoSupporter.ini beside the exe; a new window's
    ''' LoadSettings, as Load runs it, shows them again.
    ''' </summary>
    <Fact>
    Public Sub ClosingSavesTheSettingsThatTheNextStartLoads()
        Dim IniFile As String = Path.Combine(Global.BatchMediaInfoSupporter.My.MyProject.Application.Info.DirectoryPath, "BatchMediaInfoSupporter.ini")
        File.Delete(IniFile)
        Try
            Dim Closed As New BatchMediaInfoSupporter()
            Dim Boxes As CheckBox() = {Closed.CheckBox_IncludeSubfolders, Closed.CheckBox_Format, Closed.CheckBox_Codec, Closed.CheckBox_Duration, Closed.CheckBox_Bitrate, Closed.CheckBox_FrameSize, Closed.CheckBox_FrameRate, Closed.CheckBox_AspectRatio, Closed.CheckBox_FileSize, Closed.CheckBox_Channel, Closed.CheckBox_SampleRate, Closed.CheckBox_AutoResize, Closed.CheckBox_SaveToEachFile}
            For Each Box As CheckBox In Boxes
                ' Flipping each box tests a change from whatever the default is.
                Box.Checked = Not Box.Checked
            Next
            Closed.ComboBox_DragDrop.SelectedIndex = 4
            Closed.TextBox_Extensions.Text = "mp3,flac"
            Closed.ComboBox_SaveMediaType.SelectedIndex = 2
            Closed.ComboBox_SaveOutput.SelectedIndex = 1
            ' Raising the handler runs the save without showing or really closing the window.
            Raise(Closed, "OnFormClosing", New FormClosingEventArgs(CloseReason.UserClosing, False))

            Dim Started As New BatchMediaInfoSupporter()
            Started.LoadSettings()
            For Each Box As CheckBox In Boxes
                ' Controls.Find searches nested containers for the box with the same Name, and
                ' compares it with the flipped state of the first form.
                Assert.Equal(Box.Checked, CType(Started.Controls.Find(Box.Name, True)(0), CheckBox).Checked)
            Next
            Assert.Equal("mp3,flac", Started.TextBox_Extensions.Text)
            Assert.Equal(4, Started.ComboBox_DragDrop.SelectedIndex)
            Assert.Equal(2, Started.ComboBox_SaveMediaType.SelectedIndex)
            Assert.Equal(1, Started.ComboBox_SaveOutput.SelectedIndex)
        Finally
            File.Delete(IniFile)
        End Try
    End Sub

End Class
