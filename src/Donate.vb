''' <summary>
''' Shows a dialog whose buttons either close it or open a web page in the default browser through
''' Process.Start. Each page launch sits in a Try block, so if no browser or handler can start, the
''' user sees a foreground message box instead of an unhandled exception.
''' </summary>
Public Class Donate

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click
        Me.Close()
    End Sub

    Private Sub Button_Homepage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Homepage.Click
        Try
            Process.Start("https://homepage.example/")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.MsgBoxSetForeground, "Error Openning URL")
        End Try
    End Sub

    Private Sub Button_Donate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Donate.Click
        Try
            Process.Start("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=YOUR_BUTTON_ID")
        Catch ex As Exception
            ' This error text adds a fallback contact, so a donation is still possible when the
            ' page fails to open.
            MsgBox(ex.Message & vbCrLf & vbCrLf & "If you want to donate and this error appeared" & vbCrLf & "Please send the amount you like to support@homepage.example", MsgBoxStyle.MsgBoxSetForeground, "Error Openning URL")
        End Try
    End Sub

End Class
