' Stand-in for COM's Scripting.FileSystemObject, which is not to be had where there is no COM.
' CreateObject("Scripting.FileSystemObject") finds this class by its ProgId. Only the members
' that GetFolderSize calls are here: GetFolder(path).Size.
<System.Runtime.InteropServices.ProgId("Scripting.FileSystemObject")> _
Public Class FileSystemObject

    Public Function GetFolder(ByVal FolderPath As String) As Folder
        Return New Folder(FolderPath)
    End Function

    Public Class Folder
        Private ReadOnly m_Path As String

        Public Sub New(ByVal FolderPath As String)
            If Not System.IO.Directory.Exists(FolderPath) Then
                Throw New System.IO.DirectoryNotFoundException("Path not found: " & FolderPath)
            End If
            m_Path = FolderPath
        End Sub

        ''' <summary>
        ''' Total bytes of all the files below the folder, subfolders included.
        ''' </summary>
        Public ReadOnly Property Size() As Long
            Get
                Dim Bytes As Long = 0
                For Each FilePath As String In System.IO.Directory.GetFiles(m_Path, "*", System.IO.SearchOption.AllDirectories)
                    Bytes += New System.IO.FileInfo(FilePath).Length
                Next
                Return Bytes
            End Get
        End Property
    End Class

End Class
