<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReadmeLic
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
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.Button_Accept = New System.Windows.Forms.Button()
        Me.LinkLabel_Site = New System.Windows.Forms.LinkLabel()
        Me.Label_ReadMeLic = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Button_OK
        '
        Me.Button_OK.Location = New System.Drawing.Point(459, 305)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(75, 23)
        Me.Button_OK.TabIndex = 1
        Me.Button_OK.Text = "OK"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'Button_Accept
        '
        Me.Button_Accept.Enabled = False
        Me.Button_Accept.Location = New System.Drawing.Point(12, 305)
        Me.Button_Accept.Name = "Button_Accept"
        Me.Button_Accept.Size = New System.Drawing.Size(75, 23)
        Me.Button_Accept.TabIndex = 2
        Me.Button_Accept.Text = "Accept"
        Me.Button_Accept.UseVisualStyleBackColor = True
        Me.Button_Accept.Visible = False
        '
        'LinkLabel_Site
        '
        Me.LinkLabel_Site.AutoSize = True
        Me.LinkLabel_Site.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel_Site.Location = New System.Drawing.Point(170, 310)
        Me.LinkLabel_Site.Name = "LinkLabel_Site"
        Me.LinkLabel_Site.Size = New System.Drawing.Size(206, 13)
        Me.LinkLabel_Site.TabIndex = 6
        Me.LinkLabel_Site.TabStop = True
        Me.LinkLabel_Site.Text = "https://batchtools.example/"
        '
        'Label_ReadMeLic
        '
        Me.Label_ReadMeLic.BackColor = System.Drawing.Color.Transparent
        Me.Label_ReadMeLic.ForeColor = System.Drawing.Color.Black
        Me.Label_ReadMeLic.Location = New System.Drawing.Point(12, 9)
        Me.Label_ReadMeLic.Name = "Label_ReadMeLic"
        Me.Label_ReadMeLic.Size = New System.Drawing.Size(522, 293)
        Me.Label_ReadMeLic.TabIndex = 7
        Me.Label_ReadMeLic.Text = "..."
        Me.Label_ReadMeLic.UseMnemonic = False
        '
        'ReadmeLic
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BackgroundImage = Global.BatchMediaInfoSupporter.My.Resources.Resources.BGLines
        Me.ClientSize = New System.Drawing.Size(546, 340)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label_ReadMeLic)
        Me.Controls.Add(Me.LinkLabel_Site)
        Me.Controls.Add(Me.Button_Accept)
        Me.Controls.Add(Me.Button_OK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(655, 425)
        Me.MinimizeBox = False
        Me.Name = "ReadmeLic"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Read"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button_OK As System.Windows.Forms.Button
    Friend WithEvents Button_Accept As System.Windows.Forms.Button
    Friend WithEvents LinkLabel_Site As System.Windows.Forms.LinkLabel
    Friend WithEvents Label_ReadMeLic As System.Windows.Forms.Label
End Class
