Imports ICSharpCode
Imports ICSharpCode.SharpZipLib.Zip
Imports System
Imports System.IO.Directory
Imports Microsoft

Partial Public Class Form_MovieDB
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run first: every control field below stays Nothing until it does,
    ''' so nothing may touch the controls before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose; when called from the
        ' finalizer, other managed objects may already be gone.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base form is always disposed, whichever path was taken above.
        MyBase.Dispose(disposing)
    End Sub

#Region "Global_Variables"
    Dim PRV_DB_Saving As Boolean = False
    Dim PRV_DB_Key As String = ""
    Dim PRV_TreeCategory As String = ""
    Dim PRV_TreeMovieID As String = ""
    Dim PRV_TreeMovieName As String = ""
    Dim PRV_TreeRefreshing As Boolean = False
    Dim PRV_DBFile_Movies As String = ""
    Dim PRV_DBFile_Categories As String = ""
    Dim PRV_DBFile_Video As String = ""
    Dim PRV_Posters_ID As String = ""
    ''' <summary>
    ''' The posters, fan art and actor groups each keep their own ID and pair of page counters, so
    ''' their paging state is held separately. All counters start at 0.
    ''' </summary>
    Dim PRV_Posters_CPage As Int32 = 0
    Dim PRV_Posters_TPage As Int32 = 0
    Dim PRV_Fanart_ID As String = ""
    Dim PRV_Fanart_CPage As Int32 = 0
    Dim PRV_Fanart_TPage As Int32 = 0
    Dim PRV_Actor_ID As String = ""
    Dim PRV_Actor_CPage As Int32 = 0
    Dim PRV_Actor_TPage As Int32 = 0

    ''' <summary>
    ''' This starts as Nothing, so any code reading it must check for Nothing first.
    ''' </summary>
    Dim DAT_ImageMenu_Picture As PictureBox = Nothing
    ''' <summary>
    ''' Starts False until a search has run.
    ''' </summary>
    Private PRV_AlreadySearched As Boolean = False
    Private FILTER_Type As String = ""
    Private FILTER_Text As String = ""
    Private PRV_Selected_Actor As String = ""
#End Region
End Class
