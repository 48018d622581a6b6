Imports ICSharpCode.SharpZipLib.Zip
Imports System.Threading
Imports ICSharpCode.SharpZipLib.Core
Imports VB = Microsoft.VisualBasic
Imports System.Reflection.BindingFlags

Partial Public Class Form_MovieDB
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds components that are added to it; when the container is disposed, it disposes each of
    ''' them. Any field declared here stays Nothing until some code assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Because of WithEvents, any method declared with a Handles clause on this field attaches to
    ''' whatever instance the field holds. Assigning a new control to the field moves those handlers
    ''' to the new control, and setting the field to Nothing detaches them.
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
    Friend WithEvents TextBox40 As System.Windows.Forms.TextBox
    Friend WithEvents PB_Movie_Poster As System.Windows.Forms.PictureBox
    Friend WithEvents PB_Cast_Actor As System.Windows.Forms.PictureBox
    Friend WithEvents Label_EpOverview As System.Windows.Forms.Label
    Friend WithEvents GroupBox_Tree As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TB_Filter_Type As System.Windows.Forms.ComboBox
    Friend WithEvents TB_Filter As System.Windows.Forms.TextBox
    Friend WithEvents PB_AddSeries As System.Windows.Forms.PictureBox
    Friend WithEvents PB_Filter As System.Windows.Forms.PictureBox
    Friend WithEvents PB_Config As System.Windows.Forms.PictureBox
    Friend WithEvents Label_Line As System.Windows.Forms.Label
    ''' <summary>
    ''' PB_Star_1 through PB_Star_10 are ten separate fields, not an array. Code that walks them in
    ''' order has to name each one or look each one up, and the order they are declared in here has
    ''' no effect on that.
    ''' </summary>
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
    ''' <summary>
    ''' PictureBox_Star0 to PictureBox_Star2 are a second, separately named group of three. They are
    ''' not part of the PB_Star_1 to PB_Star_10 series, so a loop over that series will not touch
    ''' them.
    ''' </summary>
    Friend WithEvents PictureBox_Star0 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_Star1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_Star2 As System.Windows.Forms.PictureBox
    Friend WithEvents TabPage_AddSeries As System.Windows.Forms.TabPage
    Friend WithEvents PB_GetData As System.Windows.Forms.PictureBox
    Friend WithEvents TB_SearchMovie As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Status As System.Windows.Forms.Label
    Friend WithEvents ListView_SearchSeries As System.Windows.Forms.ListView
    Friend WithEvents PB_SearchBanner As System.Windows.Forms.PictureBox
    Friend WithEvents ColumnHeader_ID As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader_Series As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader_Aired As System.Windows.Forms.ColumnHeader
    Friend WithEvents PB_Donate As System.Windows.Forms.PictureBox
    Friend WithEvents PB_Blank_Actor As System.Windows.Forms.PictureBox
    Friend WithEvents Label_AddSeries As System.Windows.Forms.Label
    Friend WithEvents PB_Posters_4 As System.Windows.Forms.PictureBox
    Friend WithEvents PB_Posters_1 As System.Windows.Forms.PictureBox
    Friend WithEvents PB_Posters_3 As System.Windows.Forms.PictureBox
    Friend WithEvents PB_Posters_2 As System.Windows.Forms.PictureBox
    Friend WithEvents PB_Posters_5 As System.Windows.Forms.PictureBox
    Friend WithEvents PB_Posters_6 As System.Windows.Forms.PictureBox
    Friend WithEvents Label_Config As System.Windows.Forms.Label
    Friend WithEvents PB_Posters_Next As System.Windows.Forms.PictureBox
    Friend WithEvents Label_Posters_Prev As System.Windows.Forms.Label
    Friend WithEvents PB_Posters_Prev As System.Windows.Forms.PictureBox
    Friend WithEvents Label_Posters_Next As System.Windows.Forms.Label
    Friend WithEvents Label_Posters_Page As System.Windows.Forms.Label
    Friend WithEvents PB_DWL_Posters As System.Windows.Forms.PictureBox
    Friend WithEvents PB_DWL_Screens As System.Windows.Forms.PictureBox
    Friend WithEvents PB_Fanart_2 As System.Windows.Forms.PictureBox
    Friend WithEvents PB_Fanart_1 As System.Windows.Forms.PictureBox
    Friend WithEvents PB_Fanart_6 As System.Windows.Forms.PictureBox
    Friend WithEvents PB_Fanart_5 As System.Windows.Forms.PictureBox
    Friend WithEvents PB_Fanart_4 As System.Windows.Forms.PictureBox
    Friend WithEvents PB_Fanart_3 As System.Windows.Forms.PictureBox
    Friend WithEvents PB_DWL_Fanart As System.Windows.Forms.PictureBox
    Friend WithEvents Label_Fanart_Page As System.Windows.Forms.Label
    Friend WithEvents Label_Fanart_Next As System.Windows.Forms.Label
    Friend WithEvents PB_Fanart_Next As System.Windows.Forms.PictureBox
    Friend WithEvents Label_Fanart_Prev As System.Windows.Forms.Label
    Friend WithEvents PB_Fanart_Prev As System.Windows.Forms.PictureBox
    Friend WithEvents PB_PRG_Icon As System.Windows.Forms.PictureBox
    Friend WithEvents Label_PRG_Title As System.Windows.Forms.Label
    Friend WithEvents Label_About As System.Windows.Forms.Label
    Friend WithEvents PB_About As System.Windows.Forms.PictureBox
    Friend WithEvents PB_UpdateAll As System.Windows.Forms.PictureBox
    Friend WithEvents Label_UpdateAll As System.Windows.Forms.Label
    Friend WithEvents PB_NOT_Screens As System.Windows.Forms.PictureBox
    Friend WithEvents PB_NOT_Seasons As System.Windows.Forms.PictureBox
    Friend WithEvents PB_RND_IMG_1 As System.Windows.Forms.PictureBox
    Friend WithEvents PB_RND_IMG_2 As System.Windows.Forms.PictureBox
    Friend WithEvents PB_RND_IMG_3 As System.Windows.Forms.PictureBox
    Friend WithEvents PB_RND_IMG_4 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' This is the Windows Forms timer, not the threading timer from the imported System.Threading
    ''' namespace. Its Tick event is raised on the form's UI thread, so a Tick handler can update
    ''' controls directly without marshalling the call.
    ''' </summary>
    Friend WithEvents Timer_Fanart As System.Windows.Forms.Timer
    Friend WithEvents CMS_Movie As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TSM_Del_Movie As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' These ProgressBar fields are independent of the PictureBox fields with similar suffixes. Any
    ''' pairing between a bar and an image box exists only in code that uses them, not in these
    ''' declarations.
    ''' </summary>
    Friend WithEvents PBAR_Fanart_1 As System.Windows.Forms.ProgressBar
    Friend WithEvents PBAR_Fanart_6 As System.Windows.Forms.ProgressBar
    Friend WithEvents PBAR_Fanart_5 As System.Windows.Forms.ProgressBar
    Friend WithEvents PBAR_Fanart_4 As System.Windows.Forms.ProgressBar
    Friend WithEvents PBAR_Fanart_3 As System.Windows.Forms.ProgressBar
    Friend WithEvents PBAR_Fanart_2 As System.Windows.Forms.ProgressBar
    Friend WithEvents PBAR_Posters_2 As System.Windows.Forms.ProgressBar
    Friend WithEvents PBAR_Posters_1 As System.Windows.Forms.ProgressBar
    Friend WithEvents PBAR_Posters_6 As System.Windows.Forms.ProgressBar
    Friend WithEvents PBAR_Posters_5 As System.Windows.Forms.ProgressBar
    Friend WithEvents PBAR_Posters_4 As System.Windows.Forms.ProgressBar
    Friend WithEvents PBAR_Posters_3 As System.Windows.Forms.ProgressBar
    Friend WithEvents PBAR_Screen As System.Windows.Forms.ProgressBar
    Friend WithEvents PBAR_Season As System.Windows.Forms.ProgressBar
    Friend WithEvents TSM_Upd_Movie As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PBAR_Cast As System.Windows.Forms.ProgressBar
    Friend WithEvents PBAR_SearchBanner As System.Windows.Forms.ProgressBar
    Friend WithEvents PB_Rotate_Fanart As System.Windows.Forms.PictureBox
    Friend WithEvents CB_Category As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PB_Images_05 As System.Windows.Forms.PictureBox
    Friend WithEvents PBAR_Images_10 As System.Windows.Forms.ProgressBar
    Friend WithEvents PB_Images_10 As System.Windows.Forms.PictureBox
    Friend WithEvents PBAR_Images_04 As System.Windows.Forms.ProgressBar
    Friend WithEvents PB_Images_04 As System.Windows.Forms.PictureBox
    Friend WithEvents PBAR_Images_09 As System.Windows.Forms.ProgressBar
    Friend WithEvents PB_Images_09 As System.Windows.Forms.PictureBox
    Friend WithEvents PBAR_Images_03 As System.Windows.Forms.ProgressBar
    Friend WithEvents PB_Images_03 As System.Windows.Forms.PictureBox
    Friend WithEvents PBAR_Images_08 As System.Windows.Forms.ProgressBar
    Friend WithEvents PB_Images_08 As System.Windows.Forms.PictureBox
    Friend WithEvents PBAR_Images_02 As System.Windows.Forms.ProgressBar
    Friend WithEvents PB_Images_02 As System.Windows.Forms.PictureBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TB_Actor_Birthplace As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TB_Actor_Birthday As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A WebBrowser control, unlike the other fields here, which are plain TextBox, Label or
    ''' PictureBox controls.
    ''' </summary>
    Friend WithEvents WB_Biography As System.Windows.Forms.WebBrowser
    Friend WithEvents TabPage_Filmography As System.Windows.Forms.TabPage
    Friend WithEvents ListView_Filmography As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label_Video_Disclaimer As System.Windows.Forms.Label
    Friend WithEvents Label_Video_Line As System.Windows.Forms.Label
    Friend WithEvents Label_Data_Line As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    ''' <summary>
    ''' The type is written without its namespace, unlike every field above. The file's own Imports
    ''' do not include System.Windows.Forms, so this name resolves only through a project-level
    ''' import of that namespace.
    ''' </summary>
    Friend WithEvents PB_Movie_Backdrop As PictureBox

#Region "Form Global Variables"


    'REM: Setup form background
    Private FRM_Background As System.Drawing.Image

    'REM: Setup data variables
    Private PRV_SearchData As Hashtable ' Data from internet

    '//Setup new XMLDB type classes, for storing data once we get it.
    Private PRV_DB_Movies As Class_XMLDB
    Private PRV_DB_Categories As Class_XMLDB
    ''' <summary>
    ''' Hashtable is non-generic, so keys and values are stored as Object and must be cast when
    ''' read. Its indexer returns Nothing for a key that is not present instead of throwing, so
    ''' callers must check the result for Nothing.
    ''' </summary>
    Private PRV_DB_CategoriesHT As Hashtable
    ''' <summary>
    ''' Like the categories table, this stores Object values, and looking up a missing key yields
    ''' Nothing.
    ''' </summary>
    Private PRV_DB_VideoHT As Hashtable
    ''' <summary>
    ''' Starts as False, the default for a Boolean field, until some code sets it.
    ''' </summary>
    Private PRV_DB_Edit As Boolean

#End Region

End Class
