''' <summary>
''' Dialog whose single handler closes the form when OK is clicked.
''' </summary>
Public Class DoneDialog

    Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click
        Me.Close()
    End Sub
End Class
