''' <summary>
''' Settings dialog that stores its choices in shared fields of BatchMediaInfoSupporter. Load gives
''' each unset combo box its first entry, and OK copies all four selected indices and both check
''' boxes, then closes. The check boxes also write their fields as soon as they change. So after an
''' Esc close, which sets SettingsEsc, check-box values already written stay, while combo indices
''' are not copied.
''' </summary>
Public Class Settings

    ''' <summary>
    ''' Any key other than Esc returns False at once, so the base handler runs only after an Esc
    ''' close.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        On Error Resume Next
        If keyData = Keys.Escape Then   'Is we hit Esc?
            BatchMediaInfoSupporter.SettingsEsc = True
            Me.Close()
        Else
            Return False
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Private Sub Settings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Assign default value
        If ComboBox_Include.SelectedIndex < 0 Then ComboBox_Include.SelectedIndex = 0
        If ComboBox_Overwrite.SelectedIndex < 0 Then ComboBox_Overwrite.SelectedIndex = 0
        If ComboBox_Extenstion.SelectedIndex < 0 Then ComboBox_Extenstion.SelectedIndex = 0
        If ComboBox_SkipSaving.SelectedIndex < 0 Then ComboBox_SkipSaving.SelectedIndex = 0

    End Sub

    Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click

        BatchMediaInfoSupporter.IncludeIndex = ComboBox_Include.SelectedIndex
        BatchMediaInfoSupporter.OverwriteIndex = ComboBox_Overwrite.SelectedIndex
        BatchMediaInfoSupporter.ExtensionsIndex = ComboBox_Extenstion.SelectedIndex
        BatchMediaInfoSupporter.SkipSavingIndex = ComboBox_SkipSaving.SelectedIndex
        BatchMediaInfoSupporter.ExcludeExtensions = CheckBox_ExcludeExt.Checked

        If CheckBox_Save.Checked Then
            BatchMediaInfoSupporter.SaveToTheSamePath = True
        Else
            BatchMediaInfoSupporter.SaveToTheSamePath = False
        End If
        Me.Close()

    End Sub

    Private Sub CheckBox_Save_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Save.CheckedChanged

        ' The skip-saving choice can be changed only while saving to the same path, though OK
        ' still stores its index either way.
        If CheckBox_Save.Checked Then
            BatchMediaInfoSupporter.SaveToTheSamePath = True
            ComboBox_SkipSaving.Enabled = True
        Else
            BatchMediaInfoSupporter.SaveToTheSamePath = False
            ComboBox_SkipSaving.Enabled = False
        End If

    End Sub

    Private Sub CheckBox_ExcludeExt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_ExcludeExt.CheckedChanged

        BatchMediaInfoSupporter.ExcludeExtensions = CheckBox_ExcludeExt.Checked

    End Sub

End Class
