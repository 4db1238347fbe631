''' <summary>
''' Reads media files through the MediaInfo library (MediaInfo.dll; libmediainfo.so.0 elsewhere,
''' mapped in App.config). The MediaInfoA_ entry points take and give char* strings.
''' </summary>
Public Class MediaInfo

    Public Enum StreamKind
        General = 0
        Visual = 1
        Audio = 2
        Text = 3
    End Enum

    Public Enum InfoKind
        Name = 0
        Text = 1
    End Enum

    Private Declare Ansi Function MediaInfoA_New Lib "MediaInfo.dll" () As IntPtr
    Private Declare Ansi Function MediaInfoA_Open Lib "MediaInfo.dll" (ByVal Handle As IntPtr, ByVal FileName As String) As UIntPtr
    Private Declare Ansi Function MediaInfoA_Get Lib "MediaInfo.dll" (ByVal Handle As IntPtr, ByVal StreamKind As StreamKind, ByVal StreamNumber As UIntPtr, ByVal Parameter As String, ByVal KindOfInfo As InfoKind, ByVal KindOfSearch As InfoKind) As IntPtr
    Private Declare Ansi Function MediaInfoA_Option Lib "MediaInfo.dll" (ByVal Handle As IntPtr, ByVal OptionName As String, ByVal Value As String) As IntPtr
    Private Declare Ansi Function MediaInfoA_Count_Get Lib "MediaInfo.dll" (ByVal Handle As IntPtr, ByVal StreamKind As StreamKind, ByVal StreamNumber As UIntPtr) As UIntPtr
    Private Declare Ansi Sub MediaInfoA_Delete Lib "MediaInfo.dll" (ByVal Handle As IntPtr)

    Private Handle As IntPtr

    Public Sub New()
        Handle = MediaInfoA_New()
        ' Fields such as "Codec" are given only in the library's legacy mode.
        MediaInfoA_Option(Handle, "Legacy", "1")
    End Sub

    ''' <summary>
    ''' Frees the library's handle, and with it the file that it read, once the instance is collected.
    ''' </summary>
    Protected Overrides Sub Finalize()
        MediaInfoA_Delete(Handle)
        MyBase.Finalize()
    End Sub

    ''' <summary>
    ''' Returns 1 when the file was opened and read, 0 otherwise.
    ''' </summary>
    Public Function Open(ByVal FileName As String) As Integer
        Return CInt(MediaInfoA_Open(Handle, FileName).ToUInt32())
    End Function

    ''' <summary>
    ''' An empty string when the stream or the parameter doesn't exist. The library owns the
    ''' returned text, so it is copied and not freed.
    ''' </summary>
    Public Function Get_(ByVal StreamKind As StreamKind, ByVal StreamNumber As Integer, ByVal Parameter As String, ByVal KindOfInfo As InfoKind, ByVal KindOfSearch As InfoKind) As String
        Return Runtime.InteropServices.Marshal.PtrToStringAnsi(MediaInfoA_Get(Handle, StreamKind, New UIntPtr(CUInt(StreamNumber)), Parameter, KindOfInfo, KindOfSearch))
    End Function

    ''' <summary>
    ''' UInteger.MaxValue as StreamNumber asks how many streams of that kind the file has; the
    ''' library spells that (size_t)-1.
    ''' </summary>
    Public Function Count_Get(ByVal StreamKind As StreamKind, ByVal StreamNumber As UInteger) As Integer
        Dim Number As UIntPtr = If(StreamNumber = UInteger.MaxValue, New UIntPtr(ULong.MaxValue), New UIntPtr(StreamNumber))
        Return CInt(MediaInfoA_Count_Get(Handle, StreamKind, Number).ToUInt64())
    End Function

End Class
