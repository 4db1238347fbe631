<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class About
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
        Me.Label_About = New System.Windows.Forms.Label()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label_About
        '
        Me.Label_About.BackColor = System.Drawing.Color.Transparent
        Me.Label_About.ForeColor = System.Drawing.Color.Black
        Me.Label_About.Location = New System.Drawing.Point(12, 9)
        Me.Label_About.Name = "Label_About"
        Me.Label_About.Size = New System.Drawing.Size(319, 100)
        Me.Label_About.TabIndex = 0
        Me.Label_About.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button_OK
        '
        Me.Button_OK.Location = New System.Drawing.Point(256, 116)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(75, 23)
        Me.Button_OK.TabIndex = 1
        Me.Button_OK.Text = "OK"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'About
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BackgroundImage = My.Resources.Resources.BGLines
        Me.ClientSize = New System.Drawing.Size(343, 151)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label_About)
        Me.Controls.Add(Me.Button_OK)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "About"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label_About As System.Windows.Forms.Label
    Friend WithEvents Button_OK As System.Windows.Forms.Button
End Class
