Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

#Region "Public Variables"

    ''' <summary>
    ''' Public mutable state that any code holding a reference to the form can read and change, so
    ''' every field below keeps its declared default until some caller assigns it.
    ''' </summary>
    Public PRV_DB_Saving As Boolean = False
    Public PRV_DB_Key As String = ""
    Public PRV_TreeCategory As String = ""
    Public PRV_TreeMovieID As String = ""
    Public PRV_TreeMovieName As String = ""
    Public PRV_TreeRefreshing As Boolean = False
    ''' <summary>
    ''' The four database file paths start empty, so code that opens them must have them assigned
    ''' first.
    ''' </summary>
    Public PRV_DBFile_Movies As String = ""
    Public PRV_DBFile_Categories As String = ""
    Public PRV_DBFile_Video As String = ""
    Public PRV_DBFile_Bloopers As String = ""
    Public PRV_Posters_ID As String = ""
    ''' <summary>
    ''' Page counters for the posters, fanart and actor groups start at zero, and each current page
    ''' is paired with a total page count kept in its own field.
    ''' </summary>
    Public PRV_Posters_CPage As Integer = 0
    Public PRV_Posters_TPage As Integer = 0
    Public PRV_Fanart_ID As String = ""
    Public PRV_Fanart_CPage As Integer = 0
    Public PRV_Fanart_TPage As Integer = 0
    Public PRV_Actor_ID As String = ""
    Public PRV_Actor_CPage As Integer = 0
    Public PRV_Actor_TPage As Integer = 0
    ''' <summary>
    ''' Starts as Nothing, so any code that reads it before it is assigned must check for Nothing
    ''' before touching the picture box.
    ''' </summary>
    Public DAT_ImageMenu_Picture As PictureBox = Nothing
    Public PRV_AlreadySearched As Boolean = False
    Public FILTER_Text As String = ""
    Public FILTER_Last As String = ""
    Public FILTER_Highlight As Boolean = False
    ''' <summary>
    ''' The filter positions start at -1, which is not a valid zero-based index and so cannot match
    ''' any real item until a value is assigned.
    ''' </summary>
    Public FILTER_PosCat As Integer = -1
    Public FILTER_PosName As Integer = -1
    Public FILTER_Bloopers_Last As String = ""
    Public FILTER_Bloopers_Highlight As Boolean = False
    Public FILTER_Bloopers_Pos As Integer = -1
    Public PRV_Selected_Actor As String = ""

#End Region

#Region "Controls"

    ''' <summary>
    ''' Holds components owned by the form, and Dispose releases them only when it has been
    ''' assigned.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Because these controls are declared WithEvents, Handles clauses can attach to them, and the
    ''' handlers move automatically when the field is set to another control instance.
    ''' </summary>
    Friend WithEvents ListView_Cast As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TabControl_Tv As System.Windows.Forms.TabControl
    Friend WithEvents TabPage_Series As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_Cast As System.Windows.Forms.TabPage
    Friend WithEvents TreeView_TV As System.Windows.Forms.TreeView
    Friend WithEvents TB_Movie_Released As System.Windows.Forms.TextBox
    Friend WithEvents TB_Movie_Title As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TB_Movie_Writer As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TB_Movie_Director As System.Windows.Forms.TextBox
    Friend WithEvents TabPage_Posters As System.Windows.Forms.TabPage
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TB_Movie_PG As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TB_Movie_Genre As System.Windows.Forms.TextBox
    Friend WithEvents TabPage_Fanart As System.Windows.Forms.TabPage
    ''' <summary>
    ''' The controls that share a purpose, such as the ten rating stars and the six poster boxes,
    ''' are separate fields rather than an array, so each one is referenced by name.
    ''' </summary>
    Friend WithEvents TextBox40 As System.Windows.Forms.TextBox
    Friend WithEvents PB_Movie_Poster As System.Windows.Forms.PictureBox
    Friend WithEvents PB_Cast_Actor As System.Windows.Forms.PictureBox
    Friend WithEvents Label_EpOverview As System.Windows.Forms.Label
    Friend WithEvents PB_Add_Movie As System.Windows.Forms.PictureBox
    Friend WithEvents PB_Config As System.Windows.Forms.PictureBox
    Friend WithEvents Label_Line As System.Windows.Forms.Label
    Friend WithEvents PB_Star_1 As System.Windows.Forms.PictureBox
    Friend WithEvents PB_Star_10 As System.Windows.Forms.PictureBox
    Friend WithEvents PB_Star_9 As System.Windows.Forms.PictureBox
    Friend WithEvents PB_Star_8 As System.Windows.Forms.PictureBox
    Friend WithEvents PB_Star_7 As System.Windows.Forms.PictureBox
    Friend WithEvents PB_Star_6 As System.Windows.Forms.PictureBox
    Friend WithEvents PB_Star_5 As System.Windows.Forms.PictureBox
    Friend WithEvents PB_Star_4 As System.Windows.Forms.PictureBox
    Friend WithEvents PB_Star_3 As System.Windows.Forms.PictureBox
    Friend WithEvents PB_Star_2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_Star0 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_Star1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_Star2 As System.Windows.Forms.PictureBox
    Friend WithEvents TabPage_AddSeries As System.Windows.Forms.TabPage
    Friend WithEvents PB_GetData As System.Windows.Forms.PictureBox
    Friend WithEvents TB_SearchMovie As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Status As System.Windows.Forms.Label
    Friend WithEvents ListView_SearchMovie As System.Windows.Forms.ListView
    Friend WithEvents PB_SearchBanner As System.Windows.Forms.PictureBox
    Friend WithEvents ColumnHeader_ID As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader_Series As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader_Aired As System.Windows.Forms.ColumnHeader
    Friend WithEvents PB_Donate As System.Windows.Forms.PictureBox
    Friend WithEvents PB_Blank_Actor As System.Windows.Forms.PictureBox
    Friend WithEvents PB_Posters_4 As System.Windows.Forms.PictureBox
    Friend WithEvents PB_Posters_1 As System.Windows.Forms.PictureBox
    Friend WithEvents PB_Posters_3 As System.Windows.Forms.PictureBox
    Friend WithEvents PB_Posters_2 As System.Windows.Forms.PictureBox
    Friend WithEvents PB_Posters_5 As System.Windows.Forms.PictureBox
    Friend WithEvents PB_Posters_6 As System.Windows.Forms.PictureBox
    Friend WithEvents Label_Config As System.Windows.Forms.Label
    Friend WithEvents PB_Posters_Next As System.Windows.Forms.PictureBox

#End Region

    ''' <summary>
    ''' InitializeComponent must run first, because every WithEvents control field is Nothing until
    ''' it is assigned there.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The standard Dispose pattern: disposing is True when called through Dispose and False when
    ''' called from the finalizer, where managed objects must not be touched.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' Guards against components never having been created, which would otherwise throw a
            ' NullReferenceException during disposal.
            If components IsNot Nothing Then components.Dispose()
        End If
        ' Always called, whatever the value of disposing, so that the base Form releases its
        ' window handle and child controls.
        MyBase.Dispose(disposing)
    End Sub

End Class
