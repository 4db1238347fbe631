Imports System.Reflection

''' <summary>
''' Reaches the form as the program's own events do: protected On... methods and private fields
''' by reflection, and modal dialogs answered by a timer that fires inside their message loop.
''' </summary>
Module TestHelpers

    Public Function DataFile(ByVal Name As String) As String
        Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", Name)
    End Function

    Public Function NewFolder() As String
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "bmis-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        Return Folder
    End Function

    ''' <summary>
    ''' The form, never shown, with the handle that its list has in the shown window: Mono sorts and
    ''' selects rows only in a list that has one.
    ''' </summary>
    Public Function FormWithList() As BatchMediaInfoSupporter
        Dim Form As New BatchMediaInfoSupporter()
        Assert.NotEqual(IntPtr.Zero, Form.ListView1.Handle)
        Return Form
    End Function

    ''' <summary>
    ''' Rows of an audio file, a video file and a file that isn't media, in that order.
    ''' </summary>
    Public Function ListedForm() As BatchMediaInfoSupporter
        Dim Form As BatchMediaInfoSupporter = FormWithList()
        Dim Unknown As String = Path.Combine(NewFolder(), "notes.xyz")
        File.WriteAllText(Unknown, "plain words")
        For Each FilePath As String In {DataFile("tone.mp3"), DataFile("clip.mkv"), Unknown}
            Form.GetMediaInfo(FilePath)
        Next
        Return Form
    End Function

    Public Function Raise(ByVal Target As Object, ByVal MethodName As String, ByVal ParamArray Args() As Object) As Object
        Dim Method As MethodInfo = Nothing
        Dim T As Type = Target.GetType()
        While Method Is Nothing
            Method = T.GetMethod(MethodName, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.DeclaredOnly)
            T = T.BaseType
        End While
        Return Method.Invoke(Target, Args)
    End Function

    Public Sub Click(ByVal Item As Object)
        Raise(Item, "OnClick", EventArgs.Empty)
    End Sub

    Public Sub PressKey(ByVal Form As BatchMediaInfoSupporter, ByVal Key As Keys)
        Raise(Form, "ProcessCmdKey", New Message(), Key)
    End Sub

    Public Function FieldOf(ByVal Form As BatchMediaInfoSupporter, ByVal Name As String) As Object
        Return GetType(BatchMediaInfoSupporter).GetField(Name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Form)
    End Function

    Public Function Dropped(ByVal Form As BatchMediaInfoSupporter) As List(Of String)
        Dim Names As New List(Of String)
        For Each Item As String In CType(FieldOf(Form, "DroppedList"), ListBox).Items
            Names.Add(Path.GetFileName(Item))
        Next
        Names.Sort()
        Return Names
    End Function

    ''' <summary>
    ''' Runs Answer on the next modal dialog of this thread (with that title, where one is given),
    ''' once it is open.
    ''' </summary>
    Public Sub WhenDialogOpens(ByVal Answer As Action(Of Form), Optional ByVal Title As String = Nothing)
        Dim Poll As New Timer With {.Interval = 100}
        AddHandler Poll.Tick, Sub()
                                  For Each Open As Form In Application.OpenForms
                                      If Open.Modal AndAlso Open.Visible AndAlso (Title Is Nothing OrElse Open.Text = Title) Then
                                          Poll.Stop()
                                          Answer(Open)
                                          Exit For
                                      End If
                                  Next
                              End Sub
        Poll.Start()
    End Sub

    Public Function ControlOf(Of T As Control)(ByVal Parent As Control, ByVal Predicate As Func(Of T, Boolean)) As T
        For Each Child As Control In Parent.Controls
            If TypeOf Child Is T AndAlso Predicate(CType(Child, T)) Then Return CType(Child, T)
            Dim Found As T = ControlOf(Of T)(Child, Predicate)
            If Found IsNot Nothing Then Return Found
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' The text of a message box, which Mono's MessageBoxForm draws instead of holding a label.
    ''' </summary>
    Public Function MessageOf(ByVal Dialog As Form) As String
        Return CStr(Dialog.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Dialog))
    End Function

    Public Sub ClickButton(ByVal Dialog As Form, ByVal Text As String)
        ControlOf(Of Button)(Dialog, Function(B) B.Text = Text).PerformClick()
    End Sub

End Module
