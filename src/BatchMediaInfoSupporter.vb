Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class BatchMediaInfoSupporter
    Inherits System.Windows.Forms.Form

	''' <summary>
	''' Designer variable used to keep track of non-visual components.
	''' </summary>
	Private components As System.ComponentModel.IContainer
	
#Region "Settings Variables"

    ''' <summary>
    ''' This is an ordinary public field, not the DEBUG compilation constant, so it has no effect on
    ''' conditional compilation. It starts True.
    ''' </summary>
    Public DEBUG As Boolean = True

    'save settings values
    Public IncludeSubFolders As Boolean = False
    Public SaveShowingColumns As Boolean = False
    ''' <summary>
    ''' Of these filter flags, only AudiosVideos starts True, so audio and video together is the
    ''' starting choice.
    ''' </summary>
    Public AudiosVideos As Boolean = True
    Public AudiosOnly As Boolean = False
    Public VideosOnly As Boolean = False
    Public AllFiles As Boolean = False
    Public OnlyTheseExt As Boolean = False

    'Settings dialog values
    Public SettingsEsc As Boolean = False
    Public IncludeIndex As Integer
    Public OverwriteIndex As Integer
    Public ExtensionsIndex As Integer
    Public SkipSavingIndex As Integer
    Public ExcludeExtensions As Boolean = False
    Public SaveToTheSamePath As Boolean = False

#End Region

#Region "Variables"

    'Files Added
    Dim DroppedList As New ListBox
    Dim SearchList As New ListBox

    'variables to set the dialog filters
    Dim SupportedMediaFiles As String = "3g2,3gp,asf,avi,dpg,flv,mkv,mov,mp4,mpg,mpeg,ogm,rm,wmv,aac,ac3,acm,amr,amr,flac,m2ts,m4a,mka,mp2,mp3,mpa,ogg,ra,ts,wav,webm,wma"    'supported media file formats
    ''' <summary>
    ''' Extensions are written without dots or spaces and separated by single commas, so new entries
    ''' must follow the same form.
    ''' </summary>
    Dim SupportedVideos As String = "3g2,3gp,asf,avi,dpg,flv,mkv,mov,mp4,mpg,mpeg,ogm,rm,wmv,webm,m2ts,m4a,ts"    'supported video formats
    Dim SupportedAudios As String = "aac,ac3,acm,amr,amr,flac,m4a,mka,mp2,mp3,mpa,ogg,ra,wav,wma"    'supported audio formats

    'variables for the status text
    Dim mAudio As Integer
    Dim mVideo As Integer
    ''' <summary>
    ''' The counters start at zero when the form is created, because Integer fields default to 0.
    ''' </summary>
    Dim mValid As Integer   'files with Valid Media Info Results
    Dim mInValid As Integer     'files with InValid Media Info Results
    Dim FatalError As Boolean = False

    'Store Settings Path
    Public StoreSettingsPath As String = ""

    'make a variable for the column to sort by
    Private m_SortingColumn As ColumnHeader  'Needed To Sort The List View

    'Cancel getting more info
    Dim IsCancel As Boolean = False

    Private FileLength As Integer

#End Region

    ''' <summary>
    ''' InitializeComponent creates and assigns every WithEvents field, so any code that touches a
    ''' control must run after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

	''' <summary>
	''' Disposes resources used by the form.
	''' </summary>
	''' <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose( ByVal disposing As Boolean )
		' The Finally block makes the base form release its window handle and controls even if
		' disposing the components container throws.
		Try
			' components stays Nothing when the designer adds no non-visual components, so the
			' check avoids a null reference.
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub

End Class
