''' <summary>
''' Classifies a media file by opening it with one shared MediaInfo instance and counting its video
''' and audio streams. The counts stay in StreamCount's shared fields, so other code can read them
''' after the call.
''' </summary>
Module GetMedias

    Dim OpenMediaFile As New MediaInfo

#Region "StreamCount"
    Public Structure StreamCount
        Public Shared VIDEO As Integer = 0
        Public Shared AUDIO As Integer = 0

    End Structure
#End Region

    Private Enum StreamType
        VIDEO
        AUDIO
        UNKNOWN = -1
    End Enum


    Public Function GetTypes(ByVal MediaFile As String) As String
        Try
            If System.IO.File.Exists(MediaFile) = False Then
                Return "Error: file not found!"
            End If
            '//----------------------------------------
            OpenMediaFile.Open(MediaFile)
            '//----------------------------------------
            StreamCount.VIDEO = OpenMediaFile.Count_Get(MediaInfo.StreamKind.Visual, UInteger.MaxValue)
            StreamCount.AUDIO = OpenMediaFile.Count_Get(MediaInfo.StreamKind.Audio, UInteger.MaxValue)

            ' Video takes precedence, so a file with both kinds returns "VIDEO", and one with
            ' neither returns the enum name "UNKNOWN", not -1.
            If StreamCount.VIDEO > 0 Then
                Return StreamType.VIDEO.ToString
            End If

            If StreamCount.AUDIO > 0 Then
                Return StreamType.AUDIO.ToString
            End If

            Return StreamType.UNKNOWN.ToString

        Catch ex As Exception
            ' Failures come back as text starting with "Error: " instead of being thrown.
            Return "Error: " & ex.Message & vbCrLf & ex.ToString
        End Try
    End Function

End Module
