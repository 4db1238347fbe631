''' <summary>
''' Gives the Win32 calls and style values for theming and styling tree and list views. SendMessage
''' with LVM_SETEXTENDEDLISTVIEWSTYLE applies a set of LVS_EX flags to a list view. SetWindowTheme
''' is taken from uxtheme.
''' </summary>
Public Class VistaThemes
    Public Declare Auto Function SendMessage Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As IntPtr
    ''' <summary>
    ''' Unicode marshals both theme strings as UTF-16.
    ''' </summary>
    Public Declare Unicode Function SetWindowTheme Lib "uxtheme" (ByVal hWnd As IntPtr, ByVal textSubAppName As String, ByVal textSubIdList As String) As Integer
    ''' <summary>
    ''' 4150 equals LVM_FIRST (&amp;H1000, 4096) plus 54, the same value as
    ''' LVM.LVM_SETEXTENDEDLISTVIEWSTYLE.
    ''' </summary>
    Public Const LVM_SETEXTENDEDLISTVIEWSTYLE As Integer = 4150
    ''' <summary>
    ''' Tree-view extended styles; they are not the list view's LVS_EX values, so keep the two sets
    ''' apart.
    ''' </summary>
    Public Const TVS_EX_FADEINOUTEXPANDOS As Integer = &H40
    Public Const TVS_EX_AUTOHSCROLL As Integer = &H20
    Public Const TVS_EX_DOUBLEBUFFER As Integer = &H4
 
    ''' <summary>
    ''' Each message is an offset from LVM_FIRST, so the getter (4151) sits one above the setter
    ''' (4150).
    ''' </summary>
    Public Enum LVM
        LVM_FIRST = &H1000
        LVM_SETEXTENDEDLISTVIEWSTYLE = (LVM_FIRST + 54)
        LVM_GETEXTENDEDLISTVIEWSTYLE = (LVM_FIRST + 55)
    End Enum

    ''' <summary>
    ''' Each value is a single bit, so several can be joined with Or into one wParam or lParam.
    ''' </summary>
    Public Enum LVS_EX  'ListView extended style values. Provided for Columns and SubItems
        LVS_EX_GRIDLINES = &H1
        LVS_EX_SUBITEMIMAGES = &H2
        LVS_EX_CHECKBOXES = &H4
        LVS_EX_TRACKSELECT = &H8
        LVS_EX_HEADERDRAGDROP = &H10
        LVS_EX_FULLROWSELECT = &H20
        LVS_EX_ONECLICKACTIVATE = &H40
        LVS_EX_TWOCLICKACTIVATE = &H80
        LVS_EX_FLATSB = &H100
        LVS_EX_REGIONAL = &H200
        LVS_EX_INFOTIP = &H400
        LVS_EX_UNDERLINEHOT = &H800
        LVS_EX_UNDERLINECOLD = &H1000
        LVS_EX_MULTIWORKAREAS = &H2000
        LVS_EX_LABELTIP = &H4000
        LVS_EX_BORDERSELECT = &H8000
        LVS_EX_DOUBLEBUFFER = &H10000
        LVS_EX_HIDELABELS = &H20000
        LVS_EX_SINGLEROW = &H40000
        LVS_EX_SNAPTOGRID = &H80000
        LVS_EX_SIMPLESELECT = &H100000
    End Enum
    ''' <summary>
    ''' Holds a combination of LVS_EX flags and starts at zero, meaning no flags.
    ''' </summary>
    Public styles As LVS_EX

End Class
