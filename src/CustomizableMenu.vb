''' <summary>
''' Lets the user choose which list entries are wanted and saves that choice to an INI file beside
''' the executable. On load the list view gets native styling, the check-all box toggles every
''' entry, and the use-default box locks the list. Saving writes one flag per entry in list order
''' plus the use-default state, then closes the form.
''' </summary>
Public Class CustomizableMenu

    Private Sub CustomizableMenu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '//check OS Version
        If Val(My.Computer.Info.OSVersion) >= 6 Then
            ' On version 6 and above the list view's native handle is given the explorer theme.
            VistaThemes.SetWindowTheme(Me.ListView_Files.Handle, "explorer", Nothing) '//use explorer theme
            ' Double buffering is passed as both mask and value, so only that extended style bit
            ' is switched on and other bits keep their state.
            VistaThemes.SendMessage(Me.ListView_Files.Handle, VistaThemes.LVM_SETEXTENDEDLISTVIEWSTYLE, VistaThemes.LVS_EX.LVS_EX_DOUBLEBUFFER, VistaThemes.LVS_EX.LVS_EX_DOUBLEBUFFER)
        End If
        '//OS Version Check
        '-----------------------------------------------------
        Call UpdateListViewInfos()
        '-----------------------------------------------------
    End Sub

    Private Sub UpdateListViewInfos()
    End Sub

    Private Sub Button_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Close.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each name in Parameter is looked up as text on the given stream and the results are joined,
    ''' so Format and BitRate build "A - B - " before the trailing separator is cut to "A - B".
    ''' </summary>
    Public Function ReturnMedia(ByVal _MediaFile As MediaInfo, ByVal _StreamKind As MediaInfo.StreamKind, ByVal _StreamNum As Integer, ByVal Parameter() As String) As String
        Dim ResultString As String = Nothing
        For Each ParamVal As String In Parameter
            ResultString &= _MediaFile.Get_(_StreamKind, _StreamNum, ParamVal, MediaInfo.InfoKind.Text, MediaInfo.InfoKind.Name) & " - "
        Next

        If ResultString.EndsWith(" - ") Then
            ResultString = ResultString.Substring(0, ResultString.Length - 3)
        End If

        Return ResultString
    End Function

    Private Sub Button_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Save.Click

        Dim INIFile As String = My.Application.Info.DirectoryPath & "\" & "BatchMediaInfoSupporter.ini"
        '//Customized List Construct:
        Dim SL As New System.Text.StringBuilder
        '//Enumerate for items in list and check if checked
        For i As Integer = 0 To Me.ListView_Files.Items.Count - 1
            ' Each item adds 1 if checked or 0 if not, in list order, so checked, unchecked,
            ' checked gives "1,0,1,".
            If Me.ListView_Files.Items(i).Checked = False Then
                SL.Append(0 & ",")
            Else
                SL.Append(1 & ",")
            End If
        Next
        '//Checked Status String ready and verified
        INIClass.INIWrite_Unicode(INIFile, "BatchMediaInfoSupporter", "CustomizableList", If(SL.ToString.EndsWith(","), SL.ToString.Substring(0, SL.ToString.Length - 1), SL.ToString))
        ' The key is the control's Name, so renaming the checkbox changes the stored key.
        INIClass.INIWrite_Unicode(INIFile, "BatchMediaInfoSupporter", Me.CheckBox_UseDefault.Name, Me.CheckBox_UseDefault.Checked)
        '//CheckState etc in ini file written:
        Me.Close()
    End Sub

    Private Sub CheckBox_Checkall_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Checkall.CheckedChanged
        ' Every item's check mark follows the check-all box.
        If Me.CheckBox_Checkall.Checked = True Then
            For i1 As Integer = 0 To Me.ListView_Files.Items.Count - 1
                Me.ListView_Files.Items(i1).Checked = True
            Next
        Else
            For i2 As Integer = 0 To Me.ListView_Files.Items.Count - 1
                Me.ListView_Files.Items(i2).Checked = False
            Next
        End If
    End Sub

    Private Sub CheckBox_UseDefault_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_UseDefault.CheckedChanged
        ' While defaults are used, the list and check-all box are disabled and the text is greyed.
        If Me.CheckBox_UseDefault.Checked = True Then
            '//disable listview and column
            Me.ListView_Files.Enabled = False
            Me.CheckBox_Checkall.Enabled = False
            Me.ListView_Files.ForeColor = Color.Gray
        Else
            '//enable listview and column
            Me.ListView_Files.Enabled = True
            Me.CheckBox_Checkall.Enabled = True
            Me.ListView_Files.ForeColor = Color.Black
        End If
    End Sub

End Class
