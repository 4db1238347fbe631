<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CustomizableMenu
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
        Me.components = New System.ComponentModel.Container()
        Me.ListView_Files = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Button_Close = New System.Windows.Forms.Button()
        Me.Button_Save = New System.Windows.Forms.Button()
        Me.CheckBox_Checkall = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CheckBox_UseDefault = New System.Windows.Forms.CheckBox()
        Me.ToolTip_Informations = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'ListView_Files
        '
        Me.ListView_Files.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ListView_Files.BackgroundImage = My.Resources.Resources.BGLines
        Me.ListView_Files.BackgroundImageTiled = True
        Me.ListView_Files.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListView_Files.CheckBoxes = True
        Me.ListView_Files.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.ListView_Files.ForeColor = System.Drawing.Color.Black
        Me.ListView_Files.FullRowSelect = True
        Me.ListView_Files.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListView_Files.LabelWrap = False
        Me.ListView_Files.Location = New System.Drawing.Point(12, 42)
        Me.ListView_Files.MultiSelect = False
        Me.ListView_Files.Name = "ListView_Files"
        Me.ListView_Files.Size = New System.Drawing.Size(540, 170)
        Me.ListView_Files.TabIndex = 14
        Me.ListView_Files.TileSize = New System.Drawing.Size(50, 10)
        Me.ListView_Files.UseCompatibleStateImageBehavior = False
        Me.ListView_Files.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Width = 520
        '
        'Button_Close
        '
        Me.Button_Close.Location = New System.Drawing.Point(477, 247)
        Me.Button_Close.Name = "Button_Close"
        Me.Button_Close.Size = New System.Drawing.Size(75, 23)
        Me.Button_Close.TabIndex = 15
        Me.Button_Close.Text = "Close"
        Me.Button_Close.UseVisualStyleBackColor = True
        '
        'Button_Save
        '
        Me.Button_Save.Location = New System.Drawing.Point(396, 247)
        Me.Button_Save.Name = "Button_Save"
        Me.Button_Save.Size = New System.Drawing.Size(75, 23)
        Me.Button_Save.TabIndex = 16
        Me.Button_Save.Text = "Save"
        Me.Button_Save.UseVisualStyleBackColor = True
        '
        'CheckBox_Checkall
        '
        Me.CheckBox_Checkall.AutoSize = True
        Me.CheckBox_Checkall.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox_Checkall.Location = New System.Drawing.Point(173, 224)
        Me.CheckBox_Checkall.Name = "CheckBox_Checkall"
        Me.CheckBox_Checkall.Size = New System.Drawing.Size(68, 17)
        Me.CheckBox_Checkall.TabIndex = 17
        Me.CheckBox_Checkall.Text = "Check all"
        Me.CheckBox_Checkall.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(9, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(519, 13)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Choose and Check the output informations for the media file: ( note: not all file" & _
            "s may contains these infos )"
        '
        'CheckBox_UseDefault
        '
        Me.CheckBox_UseDefault.AutoSize = True
        Me.CheckBox_UseDefault.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox_UseDefault.Location = New System.Drawing.Point(12, 224)
        Me.CheckBox_UseDefault.Name = "CheckBox_UseDefault"
        Me.CheckBox_UseDefault.Size = New System.Drawing.Size(155, 17)
        Me.CheckBox_UseDefault.TabIndex = 19
        Me.CheckBox_UseDefault.Text = "Use Standard Informations"
        Me.CheckBox_UseDefault.UseVisualStyleBackColor = False
        '
        'ToolTip_Informations
        '
        Me.ToolTip_Informations.AutoPopDelay = 5000
        Me.ToolTip_Informations.InitialDelay = 50
        Me.ToolTip_Informations.IsBalloon = True
        Me.ToolTip_Informations.ReshowDelay = 100
        '
        'CustomizableMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.BGLines
        Me.ClientSize = New System.Drawing.Size(564, 282)
        Me.Controls.Add(Me.CheckBox_UseDefault)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CheckBox_Checkall)
        Me.Controls.Add(Me.Button_Save)
        Me.Controls.Add(Me.Button_Close)
        Me.Controls.Add(Me.ListView_Files)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CustomizableMenu"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "CustomizableMenu"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListView_Files As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button_Close As System.Windows.Forms.Button
    Friend WithEvents Button_Save As System.Windows.Forms.Button
    Friend WithEvents CheckBox_Checkall As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CheckBox_UseDefault As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip_Informations As System.Windows.Forms.ToolTip
End Class
