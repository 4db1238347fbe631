''' <summary>
''' Shows the license dialog and records the user's choice in the settings file at
''' BatchMediaInfoSupporter.StoreSettingsPath. Accepting writes "Accepted" to that file; declining
''' deletes it and closes the main form as well. A link label opens the project website.
''' </summary>
Public Class ReadmeLic
  Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click
    ' Errors are ignored, so a missing settings file still lets both forms close.
    On Error Resume Next
    ' The same button declines when its caption reads "Decline" and otherwise only closes this
    ' dialog.
    If Button_OK.Text = "Decline" Then
      System.IO.File.Delete(BatchMediaInfoSupporter.StoreSettingsPath)
      BatchMediaInfoSupporter.Close()
      Me.Close()
    Else
      Me.Close()
    End If
  End Sub

  Private Sub Button_Accept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Accept.Click
    Try
      ' The folder is created first so the write can succeed; an existing folder is left as it is.
      My.Computer.FileSystem.CreateDirectory(System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\BatchMediaInfoSupporter")

      'Call Function to writte the file.
      My.Computer.FileSystem.WriteAllText(BatchMediaInfoSupporter.StoreSettingsPath, "Accepted", False)
    Catch ex As Exception
    End Try
    ' The dialog closes even if the write failed.
    Me.Close()
  End Sub

  Private Sub LinkLabel_Site_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel_Site.LinkClicked
    'Beauty Sub to open the Official Website Link
    Try
      Process.Start("https://batchtools.example/")
    Catch ex As Exception
      MsgBox(ex.Message(), MsgBoxStyle.MsgBoxSetForeground, "Error Openning URL")
    End Try
  End Sub
End Class
