Public Class About

    Private Sub About_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The version is read from the running assembly at load time, so this text needs no edit
        ' when the version changes.
        Label_About.Text = "Batch Media Info Supporter" & vbNewLine & "Version " & My.Application.Info.Version.ToString() & vbNewLine & vbNewLine & "Copyright (c) 2012 EVNEFEN"
    End Sub

    Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click
        Me.Close()
    End Sub

End Class
