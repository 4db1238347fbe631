' Saves the form's filter and output options to an INI file next to the executable, and reacts to
' option changes in the UI. The drag-and-drop combo box sets exactly one of five shared file-type
' flags. It enables the custom extension box and its Default button only for the last choice.
' Keystrokes in that box are limited to letters, digits, commas and backspace. Double-clicking a
' list row shows a stored message for rows colored orange or red, and the auto-resize check box
' stops manual column resizing.
Partial Public Class BatchMediaInfoSupporter
    Inherits System.Windows.Forms.Form

    'Activation Drag and Drop option and Opinion Supported

    'Function of Save Settings
    Public Sub SaveSettings()
        ' An error in any write is ignored and execution moves to the next line, so the remaining
        ' settings are still written even if one fails.
        On Error Resume Next
        Dim mFile As String

        ' Every key sits in the section "BatchMediaInfoSupporter" and is named after its control's
        ' Name property, so renaming a control changes the key its value is stored under.
        mFile = My.Application.Info.DirectoryPath & "\BatchMediaInfoSupporter.ini"

        ' Combo boxes store their SelectedIndex, check boxes store Checked, and the extension box
        ' stores its raw Text.
        Call INIClass.INIWrite_Unicode(mFile, "BatchMediaInfoSupporter", ComboBox_DragDrop.Name, ComboBox_DragDrop.SelectedIndex)
        Call INIClass.INIWrite_Unicode(mFile, "BatchMediaInfoSupporter", TextBox_Extensions.Name, TextBox_Extensions.Text)
        Call INIClass.INIWrite_Unicode(mFile, "BatchMediaInfoSupporter", CheckBox_IncludeSubfolders.Name, CheckBox_IncludeSubfolders.Checked)
        Call INIClass.INIWrite_Unicode(mFile, "BatchMediaInfoSupporter", CheckBox_Format.Name, CheckBox_Format.Checked)
        Call INIClass.INIWrite_Unicode(mFile, "BatchMediaInfoSupporter", CheckBox_Codec.Name, CheckBox_Codec.Checked)
        Call INIClass.INIWrite_Unicode(mFile, "BatchMediaInfoSupporter", CheckBox_Duration.Name, CheckBox_Duration.Checked)
        Call INIClass.INIWrite_Unicode(mFile, "BatchMediaInfoSupporter", CheckBox_Bitrate.Name, CheckBox_Bitrate.Checked)
        Call INIClass.INIWrite_Unicode(mFile, "BatchMediaInfoSupporter", CheckBox_FrameSize.Name, CheckBox_FrameSize.Checked)
        Call INIClass.INIWrite_Unicode(mFile, "BatchMediaInfoSupporter", CheckBox_FrameRate.Name, CheckBox_FrameRate.Checked)
        Call INIClass.INIWrite_Unicode(mFile, "BatchMediaInfoSupporter", CheckBox_AspectRatio.Name, CheckBox_AspectRatio.Checked)
        Call INIClass.INIWrite_Unicode(mFile, "BatchMediaInfoSupporter", CheckBox_FileSize.Name, CheckBox_FileSize.Checked)
        Call INIClass.INIWrite_Unicode(mFile, "BatchMediaInfoSupporter", CheckBox_Channel.Name, CheckBox_Channel.Checked)
        Call INIClass.INIWrite_Unicode(mFile, "BatchMediaInfoSupporter", CheckBox_SampleRate.Name, CheckBox_SampleRate.Checked)
        Call INIClass.INIWrite_Unicode(mFile, "BatchMediaInfoSupporter", CheckBox_AutoResize.Name, CheckBox_AutoResize.Checked)
        Call INIClass.INIWrite_Unicode(mFile, "BatchMediaInfoSupporter", CheckBox_SaveToEachFile.Name, CheckBox_SaveToEachFile.Checked)
        Call INIClass.INIWrite_Unicode(mFile, "BatchMediaInfoSupporter", ComboBox_SaveMediaType.Name, ComboBox_SaveMediaType.SelectedIndex)
        Call INIClass.INIWrite_Unicode(mFile, "BatchMediaInfoSupporter", ComboBox_SaveOutput.Name, ComboBox_SaveOutput.SelectedIndex)

    End Sub
    Private Sub ComboBox_DragDrop_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox_DragDrop.SelectedIndexChanged
        ' Indexes 0 to 4 each map to one flag. Any other value, such as -1 when nothing is
        ' selected, leaves the flags and the enabled state of the controls unchanged.
        Select Case ComboBox_DragDrop.SelectedIndex
            Case 0
                AudiosVideos = True
                AudiosOnly = False
                VideosOnly = False
                AllFiles = False
                OnlyTheseExt = False
                TextBox_Extensions.Enabled = False
                Button_Default.Enabled = False
            Case 1
                AudiosVideos = False
                AudiosOnly = True
                VideosOnly = False
                AllFiles = False
                OnlyTheseExt = False
                TextBox_Extensions.Enabled = False
                Button_Default.Enabled = False
            Case 2
                AudiosVideos = False
                AudiosOnly = False
                VideosOnly = True
                AllFiles = False
                OnlyTheseExt = False
                TextBox_Extensions.Enabled = False
                Button_Default.Enabled = False
            Case 3
                AudiosVideos = False
                AudiosOnly = False
                VideosOnly = False
                AllFiles = True
                OnlyTheseExt = False
                TextBox_Extensions.Enabled = False
                Button_Default.Enabled = False
            Case 4
                ' This is the only case that enables custom extension entry; every other case
                ' disables the text box and Default button again.
                TextBox_Extensions.Enabled = True
                Button_Default.Enabled = True
                AudiosVideos = False
                AudiosOnly = False
                VideosOnly = False
                AllFiles = False
                OnlyTheseExt = True
        End Select
    End Sub
    Private Sub TextBox_Extensions_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_Extensions.KeyPress
        Dim KeysPressed As Char = e.KeyChar

        ' The nested checks reject a key only when it lies outside all three ranges 0-9, a-z and
        ' A-Z and is neither a comma nor backspace. For example, "M" and "," pass, while "." or a
        ' space sets Handled and never reaches the text box.
        If KeysPressed < "0"c OrElse KeysPressed > "9"c Then
            If KeysPressed < "a"c OrElse KeysPressed > "z"c Then
                If KeysPressed < "A"c OrElse KeysPressed > "Z"c Then
                    If KeysPressed <> ","c Then
                        If KeysPressed <> vbBack Then e.Handled = True ' ONLY ALLOW LETTERS, NUMBERS, COMMA AND BACKSPACE KEY
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub ListView1_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.MouseDoubleClick
        ' The row color picks which hidden subitem holds the message: orange rows show subitem 13
        ' and red rows show subitem 12. Rows of any other color show nothing.
        If ListView1.SelectedItems(0).ForeColor = Color.Orange Then
            MsgBox(ListView1.SelectedItems(0).SubItems(13).Text, MsgBoxStyle.Exclamation, "Confirmation")
        ElseIf ListView1.SelectedItems(0).ForeColor = Color.Red Then
            MsgBox(ListView1.SelectedItems(0).SubItems(12).Text, MsgBoxStyle.Exclamation, "Confirmation")
        End If
    End Sub
    Private Sub ListView1_ColumnWidthChanging(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnWidthChangingEventArgs) Handles ListView1.ColumnWidthChanging
        ' The width comparison compares the column with itself, so only the auto-resize check box
        ' decides whether a manual resize is blocked.
        If CheckBox_AutoResize.Checked AndAlso ListView1.Columns(e.ColumnIndex).Width = ListView1.Columns(e.ColumnIndex).Width Then
            e.Cancel = True
            ' Pinning NewWidth to the current width keeps the column from moving while the drag is
            ' cancelled.
            e.NewWidth = ListView1.Columns(e.ColumnIndex).Width
        End If
    End Sub
End Class
