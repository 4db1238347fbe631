''' <summary>
''' Holds nine public, module-level lists of strings: one list of format names, and eight lists of
''' field names. The field-name lists are a generic set plus one set for each kind of stream
''' (general, video, audio, text, other, image, menu). Each list is built once, by copying an array
''' literal, the first time the module is used. Nothing here reads, sorts or changes the lists
''' afterwards, so callers see the entries in the order they are written. No list refers to another,
''' so the order of the declarations carries no dependency. The fields are Public and not ReadOnly,
''' so any code can add, remove or replace entries, and every later reader sees the change.
''' </summary>
Module MediaInfoFullList
    ''' <summary>
    ''' Format names, grouped only by source line, since the list itself is flat. Mostly container
    ''' and file-structure formats come first (AIFF through WebM). Then come video codecs (AVC
    ''' through YUV), audio formats (AAC through WavPack) and still images (Bitmap through TGA).
    ''' After those are seven archive, disk-image and executable types (7-Zip through ZIP), subtitle
    ''' and caption formats (Adobe encore DVD through SSA) and three final entries. The grouping has
    ''' no effect unless a caller relies on index positions. Spaces and punctuation, as in "Monkey's
    ''' Audio" or "G.722.1", are part of each entry. List.Contains compares them case-sensitively.
    ''' The trailing " _" on each line joins the statement, so dropping one breaks compilation.
    ''' </summary>
    Public Formatlist As List(Of String) = New List(Of String)({"AIFF", "AMV", "AVI", "BDAV", "Blu-ray Clip info", "Blu-ray Index", _
    "Blu-ray Movie object", "Blu-ray Playlist", "CDDA", "CDXA", "DV", "DivX", "DPG", "DVD Video", "Flash Video", "GXF", "HLS", "Google Video", "ISM", "IVF", "LXF", _
    "Matroska", "MPEG-PS", "MPEG-TS", "MPEG-4", "MTV", "MXF", "NSV", "Ogg", "PMP", "QuickTime", "RealMedia", "RIFF-MMP", "ShockWave", "SKM", "Windows Media", "WebM", _
    "AVC", "AVS Video", "Dirac", "FFV1", "FFV2", "FLC", "FLI", "FLIC", "H.261", "H.263", "HEVC", "MPEG Video", "MPEG-4 Visual", "Theora", "VC-1", "YUV4MPEG2", "VP8", "YUV", _
    "AAC", "AC-3", "ADIF", "ADTS", "ALS", "AMR", "Atrac", "Atrac3", "AU", "DolbyE", "DTS", "DTS-HD", "E-AC-3", "Extended Module", "FLAC", _
    "G.719", "G.722", "G.722.1", "G.723", "G.729", "G.729.1", "Impulse Tracker", "LA", "MIDI", "Module", "Monkey's Audio", "MPEG Audio", "Musepack SV7", "Musepack SV8", "QCELP", _
    "RIFF-MIDI", "RKAU", "Scream Tracker 3", "Shorten", "SLS", "Speex", "Opus", "TAK", "TrueHD", "TwinVQ", "Vorbis", "Wave", "Wave64", "WavPack", _
    "Bitmap", "DPX", "EXR", "DIB", "GIF", "ICO", "JNG", "JPEG", "JPEG 2000", "LZ77", "MNG", "PCX", "PNG", "PSD", "RIFF Palette", "RLE", "TIFF", "TGA", _
    "7-Zip", "ACE", "ELF", "ISO 9660", "MZ", "RAR", "ZIP", _
    "Adobe encore DVD", "AQTitle", "ASS", "Captions 32", "Captions Inc", "CPC Captioning", "Cheeta", "N19", "SAMI", "SCC", "SubRip", "TTML", "SSA", _
    "Blender", "AutoCAD", "PlayLater Video"})
    ''' <summary>
    ''' Field names not tied to a single stream kind. Unlike the seven per-kind lists, it does not
    ''' open with the "Count" through "MenuID/String" block. Many entries are a base name followed
    ''' by variants formed by appending "/String", then "/String1" and upward. The number of
    ''' variants differs by base: Duration and Source_Duration stop at /String3, Delay,
    ''' Delay_Original and Video_Delay go to /String4, and the four StreamSize families go to
    ''' /String5. Language appears only bare here. It is not a subset of any single per-kind list:
    ''' Video_Delay is absent from Videolist, and ServiceName and ServiceProvider appear elsewhere
    ''' only in Generallist and Menulist.
    ''' </summary>
    Public Genericlist As List(Of String) = New List(Of String)({"Format", "Format/Info", "Format/Url", "Format_Commercial", "Format_Commercial_IfAny", _
                                                                          "Format_Version", "Format_Profile", "Format_Compression", "Format_Settings", _
                                                                          "InternetMediaType", "CodecID", "CodecID/Info", "CodecID/Hint", "CodecID/Url", "CodecID_Description", _
                                                                          "Codec", "Codec/String", "Codec/Info", "Codec/Url", "Codec/CC", _
                                                                          "Duration", "Duration/String", "Duration/String1", "Duration/String2", "Duration/String3", _
                                                                          "Source_Duration", "Source_Duration/String", "Source_Duration/String1", "Source_Duration/String2", "Source_Duration/String3", _
                                                                          "BitRate_Mode", "BitRate_Mode/String", _
                                                                          "BitRate", "BitRate/String", _
                                                                          "BitRate_Minimum", "BitRate_Minimum/String", _
                                                                          "BitRate_Nominal", "BitRate_Nominal/String", _
                                                                          "BitRate_Maximum", "BitRate_Maximum/String", _
                                                                          "BitRate_Encoded", "BitRate_Encoded/String", _
                                                                          "FrameCount", _
                                                                          "Source_FrameCount", _
                                                                          "ColorSpace", _
                                                                          "ChromaSubsampling", _
                                                                          "Resolution", "Resolution/String", _
                                                                          "BitDepth", "BitDepth/String", _
                                                                          "Compression_Mode", "Compression_Mode/String", _
                                                                          "Compression_Ratio", _
                                                                          "Delay", "Delay/String", "Delay/String1", "Delay/String2", "Delay/String3", "Delay/String4", _
                                                                          "Delay_Settings", "Delay_DropFrame", "Delay_Source", "Delay_Source/String", _
                                                                          "Delay_Original", "Delay_Original/String", "Delay_Original/String1", "Delay_Original/String2", "Delay_Original/String3", "Delay_Original/String4", _
                                                                          "Delay_Original_Settings", "Delay_Original_DropFrame", "Delay_Original_Source", _
                                                                          "Video_Delay", "Video_Delay/String", "Video_Delay/String1", "Video_Delay/String2", "Video_Delay/String3", "Video_Delay/String4", _
                                                                          "StreamSize", "StreamSize/String", "StreamSize/String1", "StreamSize/String2", "StreamSize/String3", "StreamSize/String4", "StreamSize/String5", _
                                                                          "StreamSize_Proportion", _
                                                                          "Source_StreamSize", "Source_StreamSize/String", "Source_StreamSize/String1", "Source_StreamSize/String2", "Source_StreamSize/String3", "Source_StreamSize/String4", "Source_StreamSize/String5", _
                                                                          "Source_StreamSize_Proportion", _
                                                                          "StreamSize_Encoded", "StreamSize_Encoded/String", "StreamSize_Encoded/String1", "StreamSize_Encoded/String2", "StreamSize_Encoded/String3", "StreamSize_Encoded/String4", "StreamSize_Encoded/String5", _
                                                                          "StreamSize_Encoded_Proportion", _
                                                                          "Source_StreamSize_Encoded", "Source_StreamSize_Encoded/String", "Source_StreamSize_Encoded/String1", "Source_StreamSize_Encoded/String2", "Source_StreamSize_Encoded/String3", "Source_StreamSize_Encoded/String4", "Source_StreamSize_Encoded/String5", _
                                                                          "Source_StreamSize_Encoded_Proportion", _
                                                                          "Language", _
                                                                          "ServiceName", _
                                                                          "ServiceProvider"})
    Public Generallist As List(Of String) = New List(Of String)({"Count", "Status", "StreamCount", "StreamKind", "StreamKind/String", _
                                                                "StreamKindID", "StreamKindPos", "StreamOrder", "FirstPacketOrder", "Inform", "ID", "ID/String", "UniqueID", "UniqueID/String", "MenuID", "MenuID/String", _
                                                                "GeneralCount", "VideoCount", "AudioCount", "TextCount", "OtherCount", "ImageCount", "MenuCount", _
                                                                "Video_Format_List", "Video_Format_WithHint_List", "Video_Codec_List", "Video_Language_List", _
                                                                "Audio_Format_List", "Audio_Format_WithHint_List", "Audio_Codec_List", "Audio_Language_List", _
                                                                "Text_Format_List", "Text_Format_WithHint_List", "Text_Codec_List", "Text_Language_List", _
                                                                "Other_Format_List", "Other_Format_WithHint_List", "Other_Codec_List", "Other_Language_List", _
                                                                "Image_Format_List", "Image_Format_WithHint_List", "Image_Codec_List", "Image_Language_List", _
                                                                 "Menu_Format_List", "Menu_Format_WithHint_List", "Menu_Codec_List", "Menu_Language_List", _
                                                                "CompleteName", "FolderName", "FileName", "FileExtension", _
                                                                "CompleteName_Last", "FolderName_Last", "FileName_Last", "FileExtension_Last", _
                                                                "Format", "Format/String", "Format/Info", "Format/Url", "Format/Extensions", _
                                                                "Format_Commercial", "Format_Commercial_IfAny", _
                                                                "Format_Version", "Format_Profile", "Format_Compression", "Format_Settings", _
                                                                "InternetMediaType", "CodecID", "CodecID/String", "CodecID/Info", "CodecID/Hint", "CodecID/Url", "CodecID_Description", _
                                                                "Interleaved", "Codec", "Codec/String", "Codec/Info", "Codec/Url", "Codec/Extensions", _
                                                                "Codec_Settings", "Codec_Settings_Automatic", _
                                                                "FileSize", "FileSize/String", "FileSize/String1", "FileSize/String2", "FileSize/String3", "FileSize/String4", _
                                                                "Duration", "Duration/String", "Duration/String1", "Duration/String2", "Duration/String3", _
                                                                "Duration_Start", "Duration_End", _
                                                                "OverallBitRate_Mode", "OverallBitRate_Mode/String", "OverallBitRate", "OverallBitRate/String", _
                                                                "OverallBitRate_Minimum", "OverallBitRate_Minimum/String", _
                                                                "OverallBitRate_Nominal", "OverallBitRate_Nominal/String", _
                                                                "OverallBitRate_Maximum", "OverallBitRate_Maximum/String", _
                                                                "Delay", "Delay/String", "Delay/String1", "Delay/String2", "Delay/String3", _
                                                                "StreamSize", "StreamSize/String", "StreamSize/String1", "StreamSize/String2", "StreamSize/String3", "StreamSize/String4", "StreamSize/String5", _
                                                                "StreamSize_Proportion", _
                                                               "HeaderSize", "DataSize", "FooterSize", _
                                                                "IsStreamable", _
                                                                "Album_ReplayGain_Gain", "Album_ReplayGain_Gain/String", "Album_ReplayGain_Peak", _
                                                                "Encryption", _
                                                                "Title", "Title/More", "Title/Url", "Domain", _
                                                                "Collection", "Season", "Season_Position", "Season_Position_Total", "Movie", "Movie/More", "Movie/Country", "Movie/Url", _
                                                                "Album", "Album/More", "Album/Sort", "Album/Performer", "Album/Performer/Sort", "Album/Performer/Url", _
                                                                "Comic", "Comic/More", "Comic/Position_Total", _
                                                                "Part", "Part/Position", "Part/Position_Total", _
                                                                "Track", "Track/More", "Track/Url", "Track/Sort", "Track/Position", "Track/Position_Total", _
                                                                "Grouping", _
                                                                "Chapter", _
                                                                "SubTrack", _
                                                                "Original/Album", _
                                                                "Original/Movie", _
                                                                "Original/Part", _
                                                                "Original/Track", _
                                                                "Compilation", "Compilation/String", _
                                                                 "Performer", "Performer/Sort", "Performer/Url", "Original/Performer", _
                                                                "Accompaniment", _
                                                                "Composer", "Composer/Nationality", _
                                                                "Arranger", _
                                                                "Lyricist", "Original/Lyricist", _
                                                                "Conductor", _
                                                                "Director", _
                                                                "AssistantDirector", _
                                                                "DirectorOfPhotography", _
                                                                "SoundEngineer", _
                                                                "ArtDirector", _
                                                                "ProductionDesigner", _
                                                                "Choregrapher", _
                                                                "CostumeDesigner", _
                                                                "Actor", "Actor_Character", _
                                                                "WrittenBy", _
                                                                "ScreenplayBy", _
                                                                "EditedBy", _
                                                                "CommissionedBy", _
                                                                "Producer", _
                                                                "CoProducer", _
                                                                "ExecutiveProducer", _
                                                                "MusicBy", _
                                                                "DistributedBy", "OriginalSourceForm/DistributedBy", _
                                                                "MasteredBy", _
                                                                "EncodedBy", _
                                                                "RemixedBy", _
                                                                "ProductionStudio", _
                                                                "ThanksTo", _
                                                                "Publisher", "Publisher/URL", _
                                                                "Label", _
                                                                "Genre", _
                                                                "Mood", _
                                                                "ContentType", _
                                                                "Subject", _
                                                                "Description", _
                                                                "Keywords", _
                                                                "Summary", _
                                                                "Synopsis", _
                                                                "Period", _
                                                                "LawRating", "LawRating_Reason", _
                                                                "ICRA", _
                                                                "Released_Date", "Original/Released_Date", _
                                                                "Recorded_Date", _
                                                                "Encoded_Date", _
                                                                "Tagged_Date", _
                                                                "Written_Date", _
                                                                "Mastered_Date", _
                                                                "File_Created_Date", "File_Created_Date_Local", _
                                                                "File_Modified_Date", "File_Modified_Date_Local", _
                                                                "Recorded_Location", _
                                                                "Written_Location", _
                                                                "Archival_Location", _
                                                                "Encoded_Application", "Encoded_Application/Url", _
                                                                "Encoded_Library", "Encoded_Library/String", "Encoded_Library/Name", "Encoded_Library/Version", "Encoded_Library/Date", _
                                                                "Encoded_Library_Settings", _
                                                                "Cropped", _
                                                                "Dimensions", _
                                                                "DotsPerInch", _
                                                                "Lightness", _
                                                                "OriginalSourceMedium", _
                                                                "OriginalSourceForm", "OriginalSourceForm/NumColors", "OriginalSourceForm/Name", "OriginalSourceForm/Cropped", "OriginalSourceForm/Sharpness", _
                                                                "Tagged_Application", _
                                                                "BPM", _
                                                                "ISRC", _
                                                                "ISBN", _
                                                                "BarCode", _
                                                                "LCCN", _
                                                                "CatalogNumber", _
                                                                "LabelCode", _
                                                                "Owner", _
                                                                "Copyright", "Copyright/Url", _
                                                                "Producer_Copyright", _
                                                                "TermsOfUse", _
                                                                "ServiceName", _
                                                                "ServiceChannel", "Service/Url", _
                                                                "ServiceProvider", "ServiceProviderr/Url", _
                                                                "ServiceType", _
                                                                "NetworkName", _
                                                                "OriginalNetworkName", _
                                                                "Country", _
                                                                "TimeZone", _
                                                                "Cover", "Cover_Description", "Cover_Type", "Cover_Mime", "Cover_Data", _
                                                                "Lyrics", _
                                                                "Comment", _
                                                                "Rating", _
                                                                "Added_Date", _
                                                                "Played_First_Date", _
                                                                "Played_Last_Date", _
                                                                "Played_Count", _
                                                                "EPG_Positions_Begin", _
                                                                "EPG_Positions_End"})
    ''' <summary>
    ''' Starts with the shared sixteen-entry block, then adds video-only fields: MultiView_* and
    ''' per-codec Format_Settings_* and Codec_Settings_* flags, some with a "/String" twin such as
    ''' Format_Settings_CABAC. Width and Height come with _Offset and _Original forms, alongside
    ''' pixel and display aspect ratios, ActiveFormatDescription and Rotation. Frame rate has Mode,
    ''' Original, Minimum, Nominal and Maximum forms, and there are scan type and order,
    ''' TimeStamp_FirstFrame and TimeCode_* entries, with BufferSize last. Duration runs to
    ''' /String4, one variant more than Audiolist. There is no Video_Delay entry.
    ''' "Bits-(Pixel*Frame)" keeps its parentheses and asterisk, so pattern-based matching would
    ''' have to escape them.
    ''' </summary>
    Public Videolist As List(Of String) = New List(Of String)({"Count", "Status", "StreamCount", "StreamKind", "StreamKind/String", _
                                                                "StreamKindID", "StreamKindPos", "StreamOrder", "FirstPacketOrder", "Inform", "ID", "ID/String", "UniqueID", "UniqueID/String", "MenuID", "MenuID/String", _
                                                                "Format", "Format/Info", "Format/Url", _
                                                                "Format_Commercial", "Format_Commercial_IfAny", _
                                                                "Format_Version", "Format_Profile", "Format_Compression", _
                                                                "MultiView_BaseProfile", "MultiView_Count", "MultiView_Layout", _
                                                                "Format_Settings", "Format_Settings_BVOP", "Format_Settings_BVOP/String", "Format_Settings_QPel", "Format_Settings_QPel/String", _
                                                                                   "Format_Settings_GMC", "Format_Settings_GMC/String", "Format_Settings_Matrix", "Format_Settings_Matrix/String", _
                                                                                    "Format_Settings_Matrix_Data", "Format_Settings_CABAC", "Format_Settings_CABAC/String", "Format_Settings_RefFrames", "Format_Settings_RefFrames/String", _
                                                                                   "Format_Settings_Pulldown", "Format_Settings_FrameMode", "Format_Settings_GOP", "Format_Settings_FrameStructures", "Format_Settings_Wrapping", _
                                                                "InternetMediaType", "MuxingMode", "CodecID", "CodecID/String", "CodecID/Info", "CodecID/Hint", "CodecID/Url", "CodecID_Description", _
                                                                "Codec", "Codec/String", "Codec/Family", "Codec/Info", "Codec/Url", "Codec/CC", "Codec_Profile", "Codec_Description", _
                                                                "Codec_Settings", "Codec_Settings_PacketBitStream", "Codec_Settings_BVOP", "Codec_Settings_QPel", _
                                                                          "Codec_Settings_GMC", "Codec_Settings_GMC/String", "Codec_Settings_Matrix", "Codec_Settings_Matrix_Data", "Codec_Settings_CABAC", "Codec_Settings_RefFrames", _
                                                                "Duration", "Duration/String", "Duration/String1", "Duration/String2", "Duration/String3", "Duration/String4", "Duration_FirstFrame", "Duration_FirstFrame/String", "Duration_FirstFrame/String1", "Duration_FirstFrame/String2", "Duration_FirstFrame/String3", _
                                                                            "Duration_LastFrame", "Duration_LastFrame/String", "Duration_LastFrame/String1", "Duration_LastFrame/String2", "Duration_LastFrame/String3", _
                                                                "Source_Duration", "Source_Duration/String", "Source_Duration/String1", "Source_Duration/String2", "Source_Duration/String3", "Source_Duration_FirstFrame", "Source_Duration_FirstFrame/String", "Source_Duration_FirstFrame/String1", "Source_Duration_FirstFrame/String2", "Source_Duration_FirstFrame/String3", _
                                                                            "Source_Duration_LastFrame", "Source_Duration_LastFrame/String", "Source_Duration_LastFrame/String1", "Source_Duration_LastFrame/String2", "Source_Duration_LastFrame/String3", _
                                                                "BitRate_Mode", "BitRate_Mode/String", "BitRate", "BitRate/String", _
                                                                 "BitRate_Minimum", "BitRate_Minimum/String", _
                                                                 "BitRate_Nominal", "BitRate_Nominal/String", _
                                                                 "BitRate_Maximum", "BitRate_Maximum/String", _
                                                                  "BitRate_Encoded", "BitRate_Encoded/String", _
                                                                "Width", "Width/String", "Width_Offset", "Width_Offset/String", "Width_Original", "Width_Original/String", _
                                                                 "Height", "Height/String", "Height_Offset", "Height_Offset/String", "Height_Original", "Height_Original/String", _
                                                                 "PixelAspectRatio", "PixelAspectRatio/String", "PixelAspectRatio_Original", "PixelAspectRatio_Original/String", _
                                                                 "DisplayAspectRatio", "DisplayAspectRatio/String", "DisplayAspectRatio_Original", "DisplayAspectRatio_Original/String", _
                                                                  "ActiveFormatDescription", "ActiveFormatDescription/String", "ActiveFormatDescription_MuxingMode", _
                                                                 "Rotation", "Rotation/String", _
                                                                "FrameRate_Mode", "FrameRate_Mode/String", _
                                                                "FrameRate_Mode_Original", "FrameRate_Mode_Original/String", _
                                                                "FrameRate", "FrameRate/String", _
                                                                 "FrameRate_Original", "FrameRate_Original/String", _
                                                                "FrameRate_Minimum", "FrameRate_Minimum/String", _
                                                                "FrameRate_Nominal", "FrameRate_Nominal/String", _
                                                               "FrameRate_Maximum", "FrameRate_Maximum/String", _
                                                                "FrameCount", _
                                                                "Source_FrameCount", _
                                                                "Standard", _
                                                                "Resolution", "Resolution/String", _
                                                                "Colorimetry", _
                                                                "ColorSpace", _
                                                                "ChromaSubsampling", _
                                                                "BitDepth", "BitDepth/String", _
                                                                "ScanType", "ScanType/String", "ScanType_Original", "ScanType_Original/String", _
                                                                "ScanOrder", "ScanOrder/String", "ScanOrder_Original", "ScanOrder_Original/String", _
                                                                "Interlacement", "Interlacement/String", _
                                                                "Compression_Mode", "Compression_Mode/String", _
                                                                "Compression_Ratio", _
                                                                "Bits-(Pixel*Frame)", _
                                                                "Delay", "Delay/String", "Delay/String1", "Delay/String2", "Delay/String3", "Delay/String4", _
                                                                "Delay_Settings", "Delay_DropFrame", "Delay_Source", "Delay_Source/String", _
                                                                 "Delay_Original", "Delay_Original/String", "Delay_Original/String1", "Delay_Original/String2", "Delay_Original/String3", "Delay_Original/String4", _
                                                                "Delay_Original_Settings", "Delay_Original_DropFrame", "Delay_Original_Source", _
                                                               "TimeStamp_FirstFrame", "TimeStamp_FirstFrame/String", "TimeStamp_FirstFrame/String1", "TimeStamp_FirstFrame/String2", "TimeStamp_FirstFrame/String3", _
                                                               "TimeCode_FirstFrame", "TimeCode_Settings", "TimeCode_Source", _
                                                               "StreamSize", "StreamSize/String", "StreamSize/String1", "StreamSize/String2", "StreamSize/String3", "StreamSize/String4", "StreamSize/String5", _
                                                             "StreamSize_Proportion", _
                                                               "Source_StreamSize", "Source_StreamSize/String", "Source_StreamSize/String1", "Source_StreamSize/String2", "Source_StreamSize/String3", "Source_StreamSize/String4", "Source_StreamSize/String5", _
                                                             "Source_StreamSize_Proportion", _
                                                               "StreamSize_Encoded", "StreamSize_Encoded/String", "StreamSize_Encoded/String1", "StreamSize_Encoded/String2", "StreamSize_Encoded/String3", "StreamSize_Encoded/String4", "StreamSize_Encoded/String5", _
                                                               "StreamSize_Encoded_Proportion", _
                                                               "Source_StreamSize_Encoded", "Source_StreamSize_Encoded/String", "Source_StreamSize_Encoded/String1", "Source_StreamSize_Encoded/String2", "Source_StreamSize_Encoded/String3", "Source_StreamSize_Encoded/String4", "Source_StreamSize_Encoded/String5", _
                                                             "Source_StreamSize_Encoded_Proportion", _
                                                              "Alignment", "Alignment/String", _
                                                            "Title", _
                                                             "Encoded_Application", "Encoded_Application/Url", _
                                                               "Encoded_Library", "Encoded_Library/String", "Encoded_Library/Name", "Encoded_Library/Version", "Encoded_Library/Date", _
                                                                "Encoded_Library_Settings", _
                                                                "Language", "Language/String", "Language/String1", "Language/String2", "Language/String3", "Language/String4", _
                                                               "Language_More", _
                                                               "Default", "Default/String", _
                                                               "Forced", "Forced/String", _
                                                               "Encoded_Date", _
                                                               "Tagged_Date", _
                                                            "Encryption", "BufferSize"})
    ''' <summary>
    ''' After the shared opening block, adds audio-specific fields. Format_Settings_SBR and _PS have
    ''' "/String" twins. Floor, Firm, Endianness, Sign, Law and ITU each appear twice, under
    ''' Format_Settings_ and under Codec_Settings_. Also added are Channel(s) with _Original and
    ''' "/String" forms, ChannelPositions with only a /String2 variant, ChannelLayout, SamplingRate
    ''' and SamplingCount, ReplayGain_Gain and _Peak, and three Interleave_ families. Video_Delay
    ''' and Video0_Delay each run to /String4. There are no Width, Height or Encoded_Application
    ''' entries. Duration stops at /String3, while Videolist and Textlist go to /String4. The list
    ''' ends with Encryption, with no BufferSize.
    ''' </summary>
    Public Audiolist As List(Of String) = New List(Of String)({"Count", "Status", "StreamCount", "StreamKind", "StreamKind/String", _
                                                                "StreamKindID", "StreamKindPos", "StreamOrder", "FirstPacketOrder", "Inform", "ID", "ID/String", "UniqueID", "UniqueID/String", "MenuID", "MenuID/String", _
                                                                "Format", "Format/Info", "Format/Url", "Format_Commercial", "Format_Commercial_IfAny", _
                                                                "Format_Version", "Format_Profile", "Format_Compression", _
                                                                "Format_Settings", "Format_Settings_SBR", "Format_Settings_SBR/String", _
                                                                                   "Format_Settings_PS", "Format_Settings_PS/String", _
                                                                                   "Format_Settings_Mode", "Format_Settings_ModeExtension", _
                                                                                 "Format_Settings_Emphasis", "Format_Settings_Floor", "Format_Settings_Firm", "Format_Settings_Endianness", "Format_Settings_Sign", "Format_Settings_Law", "Format_Settings_ITU", "Format_Settings_Wrapping", _
                                                                "InternetMediaType", "MuxingMode", "MuxingMode_MoreInfo", _
                                                                "CodecID", "CodecID/String", "CodecID/Info", "CodecID/Hint", "CodecID/Url", "CodecID_Description", _
                                                                "Codec", "Codec/String", "Codec/Family", "Codec/Info", "Codec/Url", "Codec/CC", _
                                                                "Codec_Description", "Codec_Profile", _
                                                                "Codec_Settings", "Codec_Settings_Automatic", "Codec_Settings_Floor", "Codec_Settings_Firm", "Codec_Settings_Endianness", "Codec_Settings_Sign", "Codec_Settings_Law", "Codec_Settings_ITU", _
                                                                "Duration", "Duration/String", "Duration/String1", "Duration/String2", "Duration/String3", "Duration_FirstFrame", "Duration_FirstFrame/String", "Duration_FirstFrame/String1", "Duration_FirstFrame/String2", "Duration_FirstFrame/String3", _
                                                                 "Duration_LastFrame", "Duration_LastFrame/String", "Duration_LastFrame/String1", "Duration_LastFrame/String2", "Duration_LastFrame/String3", _
                                                                "Source_Duration", "Source_Duration/String", "Source_Duration/String1", "Source_Duration/String2", "Source_Duration/String3", "Source_Duration_FirstFrame", "Source_Duration_FirstFrame/String", "Source_Duration_FirstFrame/String1", "Source_Duration_FirstFrame/String2", "Source_Duration_FirstFrame/String3", _
                                                                 "Source_Duration_LastFrame", "Source_Duration_LastFrame/String", "Source_Duration_LastFrame/String1", "Source_Duration_LastFrame/String2", "Source_Duration_LastFrame/String3", _
                                                                 "BitRate_Mode", "BitRate_Mode/String", "BitRate", "BitRate/String", _
                                                                "BitRate_Minimum", "BitRate_Minimum/String", _
                                                                "BitRate_Nominal", "BitRate_Nominal/String", _
                                                                "BitRate_Maximum", "BitRate_Maximum/String", _
                                                                "BitRate_Encoded", "BitRate_Encoded/String", _
                                                                "Channel(s)", "Channel(s)/String", "Channel(s)_Original", "Channel(s)_Original/String", _
                                                                "ChannelPositions", "ChannelPositions/String2", _
                                                                 "ChannelLayout", _
                                                                                   "SamplingRate", "SamplingRate/String", _
                                                                 "SamplingCount", "Source_SamplingCount", _
                                                                 "FrameRate", "FrameRate/String", _
                                                                    "FrameCount", "Source_FrameCount", _
                                                                 "Resolution", "Resolution/String", _
                                                                    "BitDepth", "BitDepth/String", _
                                                                    "Compression_Mode", "Compression_Mode/String", _
                                                                    "Compression_Ratio", _
                                                                    "Delay", "Delay/String", "Delay/String1", "Delay/String2", "Delay/String3", "Delay/String4", _
                                                                    "Delay_Settings", "Delay_DropFrame", "Delay_Source", "Delay_Source/String", _
                                                                    "Delay_Original", "Delay_Original/String", "Delay_Original/String1", "Delay_Original/String2", "Delay_Original/String3", "Delay_Original/String4", _
                                                               "Delay_Original_Settings", "Delay_Original_DropFrame", "Delay_Original_Source", _
                                                               "Video_Delay", "Video_Delay/String", "Video_Delay/String1", "Video_Delay/String2", "Video_Delay/String3", "Video_Delay/String4", _
                                                               "Video0_Delay", "Video0_Delay/String", "Video0_Delay/String1", "Video0_Delay/String2", "Video0_Delay/String3", "Video0_Delay/String4", _
                                                                    "ReplayGain_Gain", "ReplayGain_Gain/String", "ReplayGain_Peak", _
                                                                    "StreamSize", "StreamSize/String", "StreamSize/String1", "StreamSize/String2", "StreamSize/String3", "StreamSize/String4", "StreamSize/String5", _
                                                                "StreamSize_Proportion", _
                                                                    "Source_StreamSize", "Source_StreamSize/String", "Source_StreamSize/String1", "Source_StreamSize/String2", "Source_StreamSize/String3", "Source_StreamSize/String4", "Source_StreamSize/String5", _
                                                                "Source_StreamSize_Proportion", _
                                                                    "StreamSize_Encoded", "StreamSize_Encoded/String", "StreamSize_Encoded/String1", "StreamSize_Encoded/String2", "StreamSize_Encoded/String3", "StreamSize_Encoded/String4", "StreamSize_Encoded/String5", _
                                                                "StreamSize_Encoded_Proportion", _
                                                                "Source_StreamSize_Encoded", "Source_StreamSize_Encoded/String", "Source_StreamSize_Encoded/String1", "Source_StreamSize_Encoded/String2", "Source_StreamSize_Encoded/String3", "Source_StreamSize_Encoded/String4", "Source_StreamSize_Encoded/String5", _
                                                                "Source_StreamSize_Encoded_Proportion", _
                                                                 "Alignment", "Alignment/String", _
                                                                 "Interleave_VideoFrames", _
                                                                "Interleave_Duration", "Interleave_Duration/String", _
                                                                "Interleave_Preload", "Interleave_Preload/String", _
                                                                 "Title", _
                                                                "Encoded_Library", "Encoded_Library/String", "Encoded_Library/Name", "Encoded_Library/Version", "Encoded_Library/Date", _
                                                                "Encoded_Library_Settings", _
                                                                 "Language", "Language/String", "Language/String1", "Language/String2", "Language/String3", "Language/String4", _
                                                                 "Language_More", _
                                                               "Default", "Default/String", _
                                                               "Forced", "Forced/String", _
                                                               "Encoded_Date", _
                                                               "Tagged_Date", _
                                                               "Encryption"})
    ''' <summary>
    ''' Follows the Audiolist layout for the shared opening block and for the Delay, Video_Delay,
    ''' Video0_Delay and StreamSize families. It drops the audio-only channel, sampling, ReplayGain
    ''' and interleave fields. In their place it has Width and Height without _Offset or _Original
    ''' forms, plus a frame-rate family of Mode, base, Minimum, Nominal, Maximum and Original. It
    ''' also has ColorSpace, ChromaSubsampling and Summary. Duration runs to /String4, as in
    ''' Videolist. There is no Codec/Family entry, though Videolist, Audiolist and Imagelist carry
    ''' one. The tail of Summary, Encoded_Date, Tagged_Date and Encryption matches Imagelist's.
    ''' </summary>
    Public Textlist As List(Of String) = New List(Of String)({"Count", "Status", "StreamCount", "StreamKind", "StreamKind/String", _
                                                                "StreamKindID", "StreamKindPos", "StreamOrder", "FirstPacketOrder", "Inform", "ID", "ID/String", "UniqueID", "UniqueID/String", "MenuID", "MenuID/String", _
                                                                "Format", "Format/Info", "Format/Url", "Format_Commercial", "Format_Commercial_IfAny", _
                                                                "Format_Version", "Format_Profile", "Format_Compression", _
                                                                "Format_Settings", _
                                                               "Format_Settings_Wrapping", _
                                                                "InternetMediaType", "MuxingMode", "MuxingMode_MoreInfo", _
                                                                "CodecID", "CodecID/String", "CodecID/Info", "CodecID/Hint", "CodecID/Url", "CodecID_Description", _
                                                                "Codec", "Codec/String", "Codec/Info", "Codec/Url", "Codec/CC", _
                                                                "Duration", "Duration/String", "Duration/String1", "Duration/String2", "Duration/String3", "Duration/String4", "Duration_FirstFrame", "Duration_FirstFrame/String", "Duration_FirstFrame/String1", "Duration_FirstFrame/String2", "Duration_FirstFrame/String3", _
                                                                 "Duration_LastFrame", "Duration_LastFrame/String", "Duration_LastFrame/String1", "Duration_LastFrame/String2", "Duration_LastFrame/String3", _
                                                                 "Source_Duration", "Source_Duration/String", "Source_Duration/String1", "Source_Duration/String2", "Source_Duration/String3", "Source_Duration_FirstFrame", "Source_Duration_FirstFrame/String", "Source_Duration_FirstFrame/String1", "Source_Duration_FirstFrame/String2", "Source_Duration_FirstFrame/String3", _
                                                                 "Source_Duration_LastFrame", "Source_Duration_LastFrame/String", "Source_Duration_LastFrame/String1", "Source_Duration_LastFrame/String2", "Source_Duration_LastFrame/String3", _
                                                                  "BitRate_Mode", "BitRate_Mode/String", _
                                                                "BitRate", "BitRate/String", _
                                                                 "BitRate_Minimum", "BitRate_Minimum/String", _
                                                                 "BitRate_Nominal", "BitRate_Nominal/String", _
                                                                 "BitRate_Maximum", "BitRate_Maximum/String", _
                                                                    "BitRate_Encoded", "BitRate_Encoded/String", _
                                                                "Width", "Width/String", _
                                                                 "Height", "Height/String", _
                                                                 "FrameRate_Mode", "FrameRate_Mode/String", _
                                                               "FrameRate", "FrameRate/String", _
                                                               "FrameRate_Minimum", "FrameRate_Minimum/String", _
                                                                "FrameRate_Nominal", "FrameRate_Nominal/String", _
                                                                "FrameRate_Maximum", "FrameRate_Maximum/String", _
                                                                "FrameRate_Original", "FrameRate_Original/String", _
                                                                "FrameCount", "Source_FrameCount", _
                                                                   "ColorSpace", _
                                                                "ChromaSubsampling", _
                                                                "Resolution", "Resolution/String", _
                                                                "BitDepth", "BitDepth/String", _
                                                                "Compression_Mode", "Compression_Mode/String", _
                                                                "Compression_Ratio", _
                                                                "Delay", "Delay/String", "Delay/String1", "Delay/String2", "Delay/String3", "Delay/String4", _
                                                                "Delay_Settings", "Delay_DropFrame", "Delay_Source", "Delay_Source/String", _
                                                                 "Delay_Original", "Delay_Original/String", "Delay_Original/String1", "Delay_Original/String2", "Delay_Original/String3", "Delay_Original/String4", _
                                                               "Delay_Original_Settings", "Delay_Original_DropFrame", "Delay_Original_Source", _
                                                               "Video_Delay", "Video_Delay/String", "Video_Delay/String1", "Video_Delay/String2", "Video_Delay/String3", "Video_Delay/String4", _
                                                               "Video0_Delay", "Video0_Delay/String", "Video0_Delay/String1", "Video0_Delay/String2", "Video0_Delay/String3", "Video0_Delay/String4", _
                                                               "StreamSize", "StreamSize/String", "StreamSize/String1", "StreamSize/String2", "StreamSize/String3", "StreamSize/String4", "StreamSize/String5", _
                                                               "StreamSize_Proportion", _
                                                               "Source_StreamSize", "Source_StreamSize/String", "Source_StreamSize/String1", "Source_StreamSize/String2", "Source_StreamSize/String3", "Source_StreamSize/String4", "Source_StreamSize/String5", _
                                                               "Source_StreamSize_Proportion", _
                                                               "StreamSize_Encoded", "StreamSize_Encoded/String", "StreamSize_Encoded/String1", "StreamSize_Encoded/String2", "StreamSize_Encoded/String3", "StreamSize_Encoded/String4", "StreamSize_Encoded/String5", _
                                                               "StreamSize_Encoded_Proportion", _
                                                               "Source_StreamSize_Encoded", "Source_StreamSize_Encoded/String", "Source_StreamSize_Encoded/String1", "Source_StreamSize_Encoded/String2", "Source_StreamSize_Encoded/String3", "Source_StreamSize_Encoded/String4", "Source_StreamSize_Encoded/String5", _
                                                               "Source_StreamSize_Encoded_Proportion", _
                                                                    "Title", _
                                                                "Encoded_Library", "Encoded_Library/String", "Encoded_Library/Name", "Encoded_Library/Version", "Encoded_Library/Date", _
                                                                "Encoded_Library_Settings", _
                                                                 "Language", "Language/String", "Language/String1", "Language/String2", "Language/String3", "Language/String4", _
                                                               "Language_More", _
                                                               "Default", "Default/String", _
                                                               "Forced", "Forced/String", _
                                                                  "Summary", _
                                                               "Encoded_Date", _
                                                               "Tagged_Date", _
                                                               "Encryption"})
    ''' <summary>
    ''' The shortest per-kind list. "Type" comes right after the shared opening block and appears in
    ''' no other list here. Duration_Start and Duration_End match the pair in Generallist and
    ''' Menulist. TimeStamp_FirstFrame runs to /String3, and TimeCode_FirstFrame and
    ''' TimeCode_Settings are included without Videolist's TimeCode_Source. CodecID entries are
    ''' present, but there are no Codec, BitRate, Delay, StreamSize, Default, Forced or Encryption
    ''' entries. The list ends at Language_More.
    ''' </summary>
    Public Otherlist As List(Of String) = New List(Of String)({"Count", "Status", "StreamCount", "StreamKind", "StreamKind/String", _
                                                                "StreamKindID", "StreamKindPos", "StreamOrder", "FirstPacketOrder", "Inform", "ID", "ID/String", "UniqueID", "UniqueID/String", "MenuID", "MenuID/String", _
                                                                   "Type", _
                                                                "Format", "Format/Info", "Format/Url", "Format_Commercial", "Format_Commercial_IfAny", _
                                                                "Format_Version", "Format_Profile", "Format_Compression", _
                                                                "Format_Settings", _
                                                                "MuxingMode", _
                                                                "CodecID", "CodecID/String", "CodecID/Info", "CodecID/Hint", "CodecID/Url", "CodecID_Description", _
                                                                "Duration", "Duration/String", "Duration/String1", "Duration/String2", "Duration/String3", _
                                                                "Duration_Start", "Duration_End", _
                                                                   "FrameRate", "FrameRate/String", _
                                                               "FrameCount", _
                                                               "TimeStamp_FirstFrame", "TimeStamp_FirstFrame/String", "TimeStamp_FirstFrame/String1", "TimeStamp_FirstFrame/String2", "TimeStamp_FirstFrame/String3", _
                                                               "TimeCode_FirstFrame", "TimeCode_Settings", _
                                                               "Title", _
                                                                 "Language", "Language/String", "Language/String1", "Language/String2", "Language/String3", "Language/String4", _
                                                               "Language_More"})
    ''' <summary>
    ''' "Title" sits directly after the shared opening block, not near the language entries where
    ''' the other per-kind lists place it. An index-based comparison across lists therefore cannot
    ''' assume Title shares a position. The Width, Height, PixelAspectRatio and DisplayAspectRatio
    ''' families, with _Offset and _Original forms, repeat Videolist's exactly. There are no
    ''' Duration, BitRate, FrameRate or Delay families. StreamSize runs to /String5, with no Source_
    ''' or _Encoded variants. The list ends with the same Summary, Encoded_Date, Tagged_Date and
    ''' Encryption tail as Textlist.
    ''' </summary>
    Public Imagelist As List(Of String) = New List(Of String)({"Count", "Status", "StreamCount", "StreamKind", "StreamKind/String", _
                                                                "StreamKindID", "StreamKindPos", "StreamOrder", "FirstPacketOrder", "Inform", "ID", "ID/String", "UniqueID", "UniqueID/String", "MenuID", "MenuID/String", _
                                                                "Title", _
                                                                "Format", "Format/Info", "Format/Url", "Format_Commercial", "Format_Commercial_IfAny", _
                                                                "Format_Version", "Format_Profile", "Format_Compression", _
                                                                "Format_Settings", _
                                                                "Format_Settings_Wrapping", _
                                                                "InternetMediaType", _
                                                                 "CodecID", "CodecID/String", "CodecID/Info", "CodecID/Hint", "CodecID/Url", "CodecID_Description", _
                                                                "Codec", "Codec/String", "Codec/Family", "Codec/Info", "Codec/Url", _
                                                                "Width", "Width/String", "Width_Offset", "Width_Offset/String", "Width_Original", "Width_Original/String", _
                                                                 "Height", "Height/String", "Height_Offset", "Height_Offset/String", "Height_Original", "Height_Original/String", _
                                                                 "PixelAspectRatio", "PixelAspectRatio/String", "PixelAspectRatio_Original", "PixelAspectRatio_Original/String", _
                                                                 "DisplayAspectRatio", "DisplayAspectRatio/String", "DisplayAspectRatio_Original", "DisplayAspectRatio_Original/String", _
                                                                "ColorSpace", _
                                                                "ChromaSubsampling", _
                                                                "Resolution", "Resolution/String", _
                                                                "BitDepth", "BitDepth/String", _
                                                                "Compression_Mode", "Compression_Mode/String", _
                                                                "Compression_Ratio", _
                                                               "StreamSize", "StreamSize/String", "StreamSize/String1", "StreamSize/String2", "StreamSize/String3", "StreamSize/String4", "StreamSize/String5", _
                                                               "StreamSize_Proportion", _
                                                                "Encoded_Library", "Encoded_Library/String", "Encoded_Library/Name", "Encoded_Library/Version", "Encoded_Library/Date", _
                                                                "Encoded_Library_Settings", _
                                                                 "Language", "Language/String", "Language/String1", "Language/String2", "Language/String3", "Language/String4", _
                                                               "Language_More", _
                                                               "Default", "Default/String", _
                                                               "Forced", "Forced/String", _
                                                                  "Summary", _
                                                               "Encoded_Date", _
                                                               "Tagged_Date", _
                                                               "Encryption"})
    ''' <summary>
    ''' After the shared opening block, adds List_StreamKind, List_StreamPos, List and List/String,
    ''' and ends with Chapters_Pos_Begin and Chapters_Pos_End. The service and network entries
    ''' mirror Generallist's, with some differences: the plural Countries and TimeZones replace
    ''' Country and TimeZone, and the slash form Original/NetworkName replaces OriginalNetworkName.
    ''' These are distinct strings, so a lookup for one spelling does not find the other. Delay runs
    ''' to /String4. Delay_Source appears without the "/String" twin that other lists give it.
    ''' </summary>
    Public Menulist As List(Of String) = New List(Of String)({"Count", "Status", "StreamCount", "StreamKind", "StreamKind/String", _
                                                                "StreamKindID", "StreamKindPos", "StreamOrder", "FirstPacketOrder", "Inform", "ID", "ID/String", "UniqueID", "UniqueID/String", "MenuID", "MenuID/String", _
                                                                "Format", "Format/Info", "Format/Url", "Format_Commercial", "Format_Commercial_IfAny", _
                                                                "Format_Version", "Format_Profile", "Format_Compression", _
                                                                "Format_Settings", _
                                                                 "CodecID", "CodecID/String", "CodecID/Info", "CodecID/Hint", "CodecID/Url", "CodecID_Description", _
                                                                "Codec", "Codec/String", "Codec/Info", "Codec/Url", _
                                                                "Duration", "Duration/String", "Duration/String1", "Duration/String2", "Duration/String3", _
                                                                "Duration_Start", "Duration_End", _
                                                                "Delay", "Delay/String", "Delay/String1", "Delay/String2", "Delay/String3", "Delay/String4", _
                                                                "Delay_Settings", "Delay_DropFrame", "Delay_Source", _
                                                                 "List_StreamKind", "List_StreamPos", _
                                                                 "List", "List/String", _
                                                                 "Title", _
                                                                 "Language", "Language/String", "Language/String1", "Language/String2", "Language/String3", "Language/String4", _
                                                               "Language_More", _
                                                            "ServiceName", _
                                                                "ServiceChannel", "Service/Url", _
                                                                "ServiceProvider", "ServiceProviderr/Url", _
                                                                "ServiceType", _
                                                                "NetworkName", "Original/NetworkName", _
                                                                "Countries", _
                                                                "TimeZones", _
                                                                "Chapters_Pos_Begin", "Chapters_Pos_End"})
End Module
