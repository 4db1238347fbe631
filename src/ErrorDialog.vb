''' <summary>
''' Shows error lines in a ListView and lets the user copy them to the clipboard or close the
''' dialog.
''' </summary>
Public Class ErrorDialog

#Region "Form Load"

    Private Sub ErrorDialog_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' Errors in the native theming calls are skipped so the dialog still opens and the column
        ' still gets sized.
        On Error Resume Next
        Call VistaThemes.SetWindowTheme(Me.ListView1.Handle, "explorer", Nothing)
        Call VistaThemes.SendMessage(Me.ListView1.Handle, VistaThemes.LVM_SETEXTENDEDLISTVIEWSTYLE, VistaThemes.LVS_EX.LVS_EX_DOUBLEBUFFER, VistaThemes.LVS_EX.LVS_EX_DOUBLEBUFFER)
        ' A width of -2 sizes the second column to its header, or to fill the remaining width when
        ' it is the last column.
        ListView1.Columns(1).Width = -2
    End Sub
#End Region

#Region "Buttons"

    Private Sub Button_Copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Copy.Click
        Dim text As String = ""
        For i As Integer = 0 To ListView1.Items.Count - 1
            ' Only each item's first-column text is copied, each followed by CRLF.
            text = text & ListView1.Items(i).Text & vbCrLf
        Next
        Try
            My.Computer.Clipboard.SetText(text)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Button_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Close.Click
        Me.Close()
    End Sub

#End Region

End Class
