' Holds public, module-wide lists of field names grouped by stream kind (general, video, audio,
' text, menu) and a helper that tidies whitespace in text. The lists are plain mutable fields, so
' any code can change them.
Imports System.Text.RegularExpressions
Module MInfos

  ''' <summary>
  ''' Entries are kept verbatim, including their "/" suffix variants, and stay in insertion order.
  ''' </summary>
  Public Generallist As New List(Of String)(New String() {
    "UniqueID/String",
    "Format",
    "Format_Version",
    "FileSize/String",
    "Duration/String3",
    "OverallBitRate_Mode/String",
    "OverallBitRate/String",
    "StreamSize/String",
    "StreamSize_Proportion",
    "Encoded_Date",
    "Encoded_Application",
    "Encoded_Library"
  })

  Public Videolist As New List(Of String)(New String() {
    "ID",
    "UniqueID",
    "Format",
    "Format/Info",
    "Format_Profile",
    "Format_Settings",
    "CodecID",
    "Duration/String",
    "BitRate/String",
    "Width/String",
    "Height/String",
    "DisplayAspectRatio/String",
    "DisplayAspectRatio_Original/String",
    "FrameRate_Mode/String",
    "FrameRate/String",
    "FrameCount",
    "Standard",
    "Resolution/String",
    "Colorimetry",
    "ColorSpace",
    "ChromaSubsampling",
    "BitDepth/String",
    "ScanType/String",
    "Bits-(Pixel*Frame)",
    "Delay_Source",
    "StreamSize/String",
    "Encoded_Library/Name",
    "Default",
    "Forced"
  })

  Public Audiolist As New List(Of String)(New String() {
    "ID",
    "UniqueID",
    "Format",
    "Format_Settings_Floor",
    "InternetMediaType",
    "CodecID",
    "Codec",
    "Duration/String3",
    "BitRate_Mode/String",
    "BitRate/String",
    "Channel(s)/String",
    "SamplingRate/String",
    "Compression_Mode",
    "StreamSize/String",
    "Encoded_Library/String",
    "Language/String",
    "Default",
    "Forced"
  })

  Public Textlist As New List(Of String)(New String() {
    "ID",
    "Format",
    "CodecID",
    "CodecID/Info",
    "Compression_Mode",
    "Title",
    "Language/String",
    "Default",
    "Forced"
  })

  ''' <summary>
  ''' Holds a single entry, unlike the multi-field lists above.
  ''' </summary>
  Public Menulist As New List(Of String)(New String() {
    "Inform"
  })

  ''' <summary>
  ''' Tabs are deleted before the collapse step, so "a\tb" becomes "ab", not "a b". Leading
  ''' whitespace is stripped, but trailing runs shrink to one space: "  a\t b  c " yields "a b c ".
  ''' A null argument throws on the first Replace.
  ''' </summary>
  Public Function ReplaceAllWhiteSpacesWithSingleSpace(str As String) As String
    str = str.Replace(vbTab, "")
    str = Regex.Replace(str, "^\s+", "", RegexOptions.IgnoreCase)
    str = Regex.Replace(str, "\s+", " ", RegexOptions.IgnoreCase)
    Return str
  End Function
End Module
