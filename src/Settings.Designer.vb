<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Settings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.GroupBox_SaveAsOptions = New System.Windows.Forms.GroupBox
        Me.ComboBox_SkipSaving = New System.Windows.Forms.ComboBox
        Me.ComboBox_Extenstion = New System.Windows.Forms.ComboBox
        Me.ComboBox_Overwrite = New System.Windows.Forms.ComboBox
        Me.ComboBox_Include = New System.Windows.Forms.ComboBox
        Me.Button_OK = New System.Windows.Forms.Button
        Me.CheckBox_Save = New System.Windows.Forms.CheckBox
        Me.CheckBox_ExcludeExt = New System.Windows.Forms.CheckBox
        Me.ToolTip_info = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox_SaveAsOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox_SaveAsOptions
        '
        Me.GroupBox_SaveAsOptions.Controls.Add(Me.ComboBox_SkipSaving)
        Me.GroupBox_SaveAsOptions.Controls.Add(Me.ComboBox_Extenstion)
        Me.GroupBox_SaveAsOptions.Controls.Add(Me.ComboBox_Overwrite)
        Me.GroupBox_SaveAsOptions.Controls.Add(Me.ComboBox_Include)
        Me.GroupBox_SaveAsOptions.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox_SaveAsOptions.Name = "GroupBox_SaveAsOptions"
        Me.GroupBox_SaveAsOptions.Padding = New System.Windows.Forms.Padding(5)
        Me.GroupBox_SaveAsOptions.Size = New System.Drawing.Size(296, 138)
        Me.GroupBox_SaveAsOptions.TabIndex = 0
        Me.GroupBox_SaveAsOptions.TabStop = False
        Me.GroupBox_SaveAsOptions.Text = "Save As Options: ( Batch File Export ) - ESC to Cancel"
        '
        'ComboBox_SkipSaving
        '
        Me.ComboBox_SkipSaving.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_SkipSaving.Enabled = False
        Me.ComboBox_SkipSaving.FormattingEnabled = True
        Me.ComboBox_SkipSaving.Items.AddRange(New Object() {"Default ( No Skipping if there is any files )", "Skip saving file if there is any TXT the same folder", "Skip saving file if there is any NFO the same folder", "Skip saving file if there is Both files in the same folder"})
        Me.ComboBox_SkipSaving.Location = New System.Drawing.Point(8, 104)
        Me.ComboBox_SkipSaving.Name = "ComboBox_SkipSaving"
        Me.ComboBox_SkipSaving.Size = New System.Drawing.Size(280, 21)
        Me.ComboBox_SkipSaving.TabIndex = 3
        Me.ToolTip_info.SetToolTip(Me.ComboBox_SkipSaving, "This option is available only when:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "'Save to the same path as the source file" & _
                "' box is checked")
        '
        'ComboBox_Extenstion
        '
        Me.ComboBox_Extenstion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Extenstion.FormattingEnabled = True
        Me.ComboBox_Extenstion.Items.AddRange(New Object() {"Save file as .TXT", "Save file as .NFO", "Save file as .CSV"})
        Me.ComboBox_Extenstion.Location = New System.Drawing.Point(8, 77)
        Me.ComboBox_Extenstion.Name = "ComboBox_Extenstion"
        Me.ComboBox_Extenstion.Size = New System.Drawing.Size(280, 21)
        Me.ComboBox_Extenstion.TabIndex = 2
        Me.ToolTip_info.SetToolTip(Me.ComboBox_Extenstion, "Save file as .TXT or .NFO")
        '
        'ComboBox_Overwrite
        '
        Me.ComboBox_Overwrite.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Overwrite.FormattingEnabled = True
        Me.ComboBox_Overwrite.Items.AddRange(New Object() {"Overwrite the file if it exists", "Skip the file if it exists"})
        Me.ComboBox_Overwrite.Location = New System.Drawing.Point(8, 50)
        Me.ComboBox_Overwrite.Name = "ComboBox_Overwrite"
        Me.ComboBox_Overwrite.Size = New System.Drawing.Size(280, 21)
        Me.ComboBox_Overwrite.TabIndex = 1
        Me.ToolTip_info.SetToolTip(Me.ComboBox_Overwrite, "Overwrite or Skip if the file is exists")
        '
        'ComboBox_Include
        '
        Me.ComboBox_Include.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Include.FormattingEnabled = True
        Me.ComboBox_Include.Items.AddRange(New Object() {"Saved File include Filename and Path", "Saved File include Filename only", "Saved File doesn't include both"})
        Me.ComboBox_Include.Location = New System.Drawing.Point(8, 23)
        Me.ComboBox_Include.Name = "ComboBox_Include"
        Me.ComboBox_Include.Size = New System.Drawing.Size(280, 21)
        Me.ComboBox_Include.TabIndex = 0
        Me.ToolTip_info.SetToolTip(Me.ComboBox_Include, "1) File = C:\filename.avi" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2) File = filename.avi" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3) File will not be written.")
        '
        'Button_OK
        '
        Me.Button_OK.Location = New System.Drawing.Point(247, 165)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(61, 40)
        Me.Button_OK.TabIndex = 1
        Me.Button_OK.Text = "Continue"
        Me.ToolTip_info.SetToolTip(Me.Button_OK, "Continue to Batch Save Files")
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'CheckBox_Save
        '
        Me.CheckBox_Save.AutoSize = True
        Me.CheckBox_Save.Location = New System.Drawing.Point(12, 165)
        Me.CheckBox_Save.Name = "CheckBox_Save"
        Me.CheckBox_Save.Size = New System.Drawing.Size(220, 17)
        Me.CheckBox_Save.TabIndex = 2
        Me.CheckBox_Save.Text = "Save to the same path as the source file"
        Me.ToolTip_info.SetToolTip(Me.CheckBox_Save, "C:\filename.avi" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "C:\filename.avi.txt")
        Me.CheckBox_Save.UseVisualStyleBackColor = True
        '
        'CheckBox_ExcludeExt
        '
        Me.CheckBox_ExcludeExt.AutoSize = True
        Me.CheckBox_ExcludeExt.Location = New System.Drawing.Point(12, 188)
        Me.CheckBox_ExcludeExt.Name = "CheckBox_ExcludeExt"
        Me.CheckBox_ExcludeExt.Size = New System.Drawing.Size(230, 17)
        Me.CheckBox_ExcludeExt.TabIndex = 3
        Me.CheckBox_ExcludeExt.Text = "Save as media file name without extension"
        Me.ToolTip_info.SetToolTip(Me.CheckBox_ExcludeExt, "Exclude extenstion from media file name" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "filename.avi.txt -> filename.txt")
        Me.CheckBox_ExcludeExt.UseVisualStyleBackColor = True
        '
        'ToolTip_info
        '
        Me.ToolTip_info.AutoPopDelay = 5000
        Me.ToolTip_info.InitialDelay = 50
        Me.ToolTip_info.ReshowDelay = 100
        '
        'Settings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(320, 217)
        Me.ControlBox = False
        Me.Controls.Add(Me.CheckBox_ExcludeExt)
        Me.Controls.Add(Me.CheckBox_Save)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.GroupBox_SaveAsOptions)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(326, 246)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(326, 246)
        Me.Name = "Settings"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Batch File Export Settings"
        Me.GroupBox_SaveAsOptions.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox_SaveAsOptions As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox_Include As System.Windows.Forms.ComboBox
    Friend WithEvents Button_OK As System.Windows.Forms.Button
    Friend WithEvents ComboBox_Extenstion As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Overwrite As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox_Save As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBox_SkipSaving As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox_ExcludeExt As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip_info As System.Windows.Forms.ToolTip

End Class
