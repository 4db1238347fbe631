<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DoneDialog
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DoneDialog))
        Me.Label_Overall = New System.Windows.Forms.Label()
        Me.Label_KnownMedia = New System.Windows.Forms.Label()
        Me.Label_UnKnownMedia = New System.Windows.Forms.Label()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.Label_Overall_Result = New System.Windows.Forms.Label()
        Me.Label_KnownMedia_Result = New System.Windows.Forms.Label()
        Me.Label_UnKnownMedia_Result = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox_Done = New System.Windows.Forms.GroupBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_Done.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label_Overall
        '
        Me.Label_Overall.AutoSize = True
        Me.Label_Overall.ForeColor = System.Drawing.Color.Blue
        Me.Label_Overall.Location = New System.Drawing.Point(99, 30)
        Me.Label_Overall.Name = "Label_Overall"
        Me.Label_Overall.Size = New System.Drawing.Size(48, 13)
        Me.Label_Overall.TabIndex = 0
        Me.Label_Overall.Text = "Overall :"
        '
        'Label_KnownMedia
        '
        Me.Label_KnownMedia.AutoSize = True
        Me.Label_KnownMedia.ForeColor = System.Drawing.Color.Green
        Me.Label_KnownMedia.Location = New System.Drawing.Point(99, 50)
        Me.Label_KnownMedia.Name = "Label_KnownMedia"
        Me.Label_KnownMedia.Size = New System.Drawing.Size(77, 13)
        Me.Label_KnownMedia.TabIndex = 1
        Me.Label_KnownMedia.Text = "Known Media :"
        '
        'Label_UnKnownMedia
        '
        Me.Label_UnKnownMedia.AutoSize = True
        Me.Label_UnKnownMedia.ForeColor = System.Drawing.Color.Red
        Me.Label_UnKnownMedia.Location = New System.Drawing.Point(99, 70)
        Me.Label_UnKnownMedia.Name = "Label_UnKnownMedia"
        Me.Label_UnKnownMedia.Size = New System.Drawing.Size(90, 13)
        Me.Label_UnKnownMedia.TabIndex = 2
        Me.Label_UnKnownMedia.Text = "UnKnown Media :"
        '
        'Button_OK
        '
        Me.Button_OK.Location = New System.Drawing.Point(11, 135)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(412, 23)
        Me.Button_OK.TabIndex = 4
        Me.Button_OK.Text = "OK"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'Label_Overall_Result
        '
        Me.Label_Overall_Result.AutoSize = True
        Me.Label_Overall_Result.ForeColor = System.Drawing.Color.Blue
        Me.Label_Overall_Result.Location = New System.Drawing.Point(199, 30)
        Me.Label_Overall_Result.Name = "Label_Overall_Result"
        Me.Label_Overall_Result.Size = New System.Drawing.Size(19, 13)
        Me.Label_Overall_Result.TabIndex = 5
        Me.Label_Overall_Result.Text = "..."
        '
        'Label_KnownMedia_Result
        '
        Me.Label_KnownMedia_Result.AutoSize = True
        Me.Label_KnownMedia_Result.ForeColor = System.Drawing.Color.Green
        Me.Label_KnownMedia_Result.Location = New System.Drawing.Point(199, 50)
        Me.Label_KnownMedia_Result.Name = "Label_KnownMedia_Result"
        Me.Label_KnownMedia_Result.Size = New System.Drawing.Size(19, 13)
        Me.Label_KnownMedia_Result.TabIndex = 6
        Me.Label_KnownMedia_Result.Text = "..."
        '
        'Label_UnKnownMedia_Result
        '
        Me.Label_UnKnownMedia_Result.AutoSize = True
        Me.Label_UnKnownMedia_Result.ForeColor = System.Drawing.Color.Red
        Me.Label_UnKnownMedia_Result.Location = New System.Drawing.Point(199, 70)
        Me.Label_UnKnownMedia_Result.Name = "Label_UnKnownMedia_Result"
        Me.Label_UnKnownMedia_Result.Size = New System.Drawing.Size(19, 13)
        Me.Label_UnKnownMedia_Result.TabIndex = 7
        Me.Label_UnKnownMedia_Result.Text = "..."
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox1.Location = New System.Drawing.Point(11, 23)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(81, 72)
        Me.PictureBox1.TabIndex = 12
        Me.PictureBox1.TabStop = False
        '
        'GroupBox_Done
        '
        Me.GroupBox_Done.Controls.Add(Me.Label_Overall)
        Me.GroupBox_Done.Controls.Add(Me.PictureBox1)
        Me.GroupBox_Done.Controls.Add(Me.Label_KnownMedia)
        Me.GroupBox_Done.Controls.Add(Me.Label_UnKnownMedia)
        Me.GroupBox_Done.Controls.Add(Me.Label_Overall_Result)
        Me.GroupBox_Done.Controls.Add(Me.Label_KnownMedia_Result)
        Me.GroupBox_Done.Controls.Add(Me.Label_UnKnownMedia_Result)
        Me.GroupBox_Done.Location = New System.Drawing.Point(12, 9)
        Me.GroupBox_Done.Name = "GroupBox_Done"
        Me.GroupBox_Done.Size = New System.Drawing.Size(410, 114)
        Me.GroupBox_Done.TabIndex = 13
        Me.GroupBox_Done.TabStop = False
        '
        'DoneDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(434, 171)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox_Done)
        Me.Controls.Add(Me.Button_OK)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximumSize = New System.Drawing.Size(440, 200)
        Me.MinimumSize = New System.Drawing.Size(440, 200)
        Me.Name = "DoneDialog"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Done"
        Me.TopMost = True
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_Done.ResumeLayout(False)
        Me.GroupBox_Done.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label_Overall As System.Windows.Forms.Label
    Friend WithEvents Label_KnownMedia As System.Windows.Forms.Label
    Friend WithEvents Label_UnKnownMedia As System.Windows.Forms.Label
    Friend WithEvents Button_OK As System.Windows.Forms.Button
    Friend WithEvents Label_Overall_Result As System.Windows.Forms.Label
    Friend WithEvents Label_KnownMedia_Result As System.Windows.Forms.Label
    Friend WithEvents Label_UnKnownMedia_Result As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox_Done As System.Windows.Forms.GroupBox
End Class
