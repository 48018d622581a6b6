Option Explicit On
Option Strict On

Imports System.Data.Odbc
Imports Microsoft.Win32
Imports System.IO
Imports System.Drawing.Imaging
Imports ICSharpCode
Imports ICSharpCode.SharpZipLib.Zip

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

#Region "Form - Movie - Designer"
    'Do not move this section
    '--------------------------------------
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Ep. 01 - Title")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Ep. 02 - Title")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("long title - long title - long title - long title - long title - long " & _
                    "title - long title - long title - long title")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Nodo5")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Season 1", New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3, TreeNode4})
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Nodo7")
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Nodo8")
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Nodo9")
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Nodo6", New System.Windows.Forms.TreeNode() {TreeNode6, TreeNode7, TreeNode8})
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Title", New System.Windows.Forms.TreeNode() {TreeNode5, TreeNode9})
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Main))
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Alyssa Milano", "Phoebe Halliwell"}, -1)
        Dim ListViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"1234567", "Battlestar Galactica (2003)", "2005-12-05"}, -1)
        Dim ListViewItem3 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"2011-12-29", "Charmed", "Phoebe Halliwell", "Actor"}, -1)
        Dim ListViewItem4 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"2009-04-24", "Tranformers", "Megan Fox", "Actor"}, -1)
        Dim ListViewGroup1 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("Bloopers", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewItem5 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Terminator The Sarah Connor Chronicles")
        Me.TreeView_TV = New System.Windows.Forms.TreeView
        Me.IMG_List = New System.Windows.Forms.ImageList(Me.components)
        Me.CMS_Movie = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSM_Upd_Movie = New System.Windows.Forms.ToolStripMenuItem
        Me.TSM_Del_Movie = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.TSCB_Movie = New System.Windows.Forms.ToolStripComboBox
        Me.ListView_Cast = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.TabControl_Tv = New System.Windows.Forms.TabControl
        Me.TabPage_AddSeries = New System.Windows.Forms.TabPage
        Me.GroupBox_Wait = New System.Windows.Forms.GroupBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Button_Add_Movie = New System.Windows.Forms.Button
        Me.TB_SearchOverview = New System.Windows.Forms.RichTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.CB_Category = New System.Windows.Forms.ComboBox
        Me.PBAR_SearchBanner = New System.Windows.Forms.ProgressBar
        Me.PB_GetData = New System.Windows.Forms.PictureBox
        Me.TB_SearchMovie = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.PB_Add_Movie = New System.Windows.Forms.PictureBox
        Me.ListView_SearchMovie = New System.Windows.Forms.ListView
        Me.ColumnHeader_ID = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader_Series = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader_Aired = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.PB_SearchBanner = New System.Windows.Forms.PictureBox
        Me.TabPage_Series = New System.Windows.Forms.TabPage
        Me.Label15 = New System.Windows.Forms.Label
        Me.TB_Movie_Language = New System.Windows.Forms.TextBox
        Me.TB_Movie_Overview = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TB_Movie_Studio = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TB_Movie_Country = New System.Windows.Forms.TextBox
        Me.Label_Revenue = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label_Budget = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.TB_Movie_Votes = New System.Windows.Forms.Label
        Me.PB_Location_C = New System.Windows.Forms.PictureBox
        Me.PB_Location_M = New System.Windows.Forms.PictureBox
        Me.PB_Location = New System.Windows.Forms.PictureBox
        Me.CB_Movie_Location = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.TB_Movie_Runtime = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.CK_Watched = New System.Windows.Forms.CheckBox
        Me.PBAR_Screen = New System.Windows.Forms.ProgressBar
        Me.PBAR_Season = New System.Windows.Forms.ProgressBar
        Me.PB_Movie_Backdrop = New System.Windows.Forms.PictureBox
        Me.PB_Star_10 = New System.Windows.Forms.PictureBox
        Me.PB_Star_9 = New System.Windows.Forms.PictureBox
        Me.PB_Star_8 = New System.Windows.Forms.PictureBox
        Me.PB_Star_7 = New System.Windows.Forms.PictureBox
        Me.PB_Star_6 = New System.Windows.Forms.PictureBox
        Me.PB_Star_5 = New System.Windows.Forms.PictureBox
        Me.PB_Star_4 = New System.Windows.Forms.PictureBox
        Me.PB_Star_3 = New System.Windows.Forms.PictureBox
        Me.PB_Star_2 = New System.Windows.Forms.PictureBox
        Me.PB_Star_1 = New System.Windows.Forms.PictureBox
        Me.Label_Line = New System.Windows.Forms.Label
        Me.Label_EpOverview = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.TB_Movie_Genre = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.TB_Movie_PG = New System.Windows.Forms.TextBox
        Me.PB_Movie_Poster = New System.Windows.Forms.PictureBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.TB_Movie_Director = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.TB_Movie_Writer = New System.Windows.Forms.TextBox
        Me.TB_Movie_Released = New System.Windows.Forms.TextBox
        Me.TB_Movie_Title = New System.Windows.Forms.TextBox
        Me.TB_Movie_Tagline = New System.Windows.Forms.Label
        Me.TabPage_Cast = New System.Windows.Forms.TabPage
        Me.PB_NOT_Screens = New System.Windows.Forms.PictureBox
        Me.PB_NOT_Seasons = New System.Windows.Forms.PictureBox
        Me.TabControl_Cast = New System.Windows.Forms.TabControl
        Me.TabPage_Biography = New System.Windows.Forms.TabPage
        Me.WB_Biography = New System.Windows.Forms.WebBrowser
        Me.Label17 = New System.Windows.Forms.Label
        Me.TB_Actor_Birthplace = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.TB_Actor_Birthday = New System.Windows.Forms.TextBox
        Me.TabPage_Filmography = New System.Windows.Forms.TabPage
        Me.ListView_Filmography = New System.Windows.Forms.ListView
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.TabPage_Images = New System.Windows.Forms.TabPage
        Me.PBAR_Images_12 = New System.Windows.Forms.ProgressBar
        Me.PB_Images_12 = New System.Windows.Forms.PictureBox
        Me.PBAR_Images_06 = New System.Windows.Forms.ProgressBar
        Me.PB_Images_06 = New System.Windows.Forms.PictureBox
        Me.PBAR_Images_11 = New System.Windows.Forms.ProgressBar
        Me.PB_Images_11 = New System.Windows.Forms.PictureBox
        Me.PBAR_Images_05 = New System.Windows.Forms.ProgressBar
        Me.PB_Images_05 = New System.Windows.Forms.PictureBox
        Me.PBAR_Images_10 = New System.Windows.Forms.ProgressBar
        Me.PB_Images_10 = New System.Windows.Forms.PictureBox
        Me.PBAR_Images_04 = New System.Windows.Forms.ProgressBar
        Me.PB_Images_04 = New System.Windows.Forms.PictureBox
        Me.PBAR_Images_09 = New System.Windows.Forms.ProgressBar
        Me.PB_Images_09 = New System.Windows.Forms.PictureBox
        Me.PBAR_Images_03 = New System.Windows.Forms.ProgressBar
        Me.PB_Images_03 = New System.Windows.Forms.PictureBox
        Me.PBAR_Images_08 = New System.Windows.Forms.ProgressBar
        Me.PB_Images_08 = New System.Windows.Forms.PictureBox
        Me.PBAR_Images_02 = New System.Windows.Forms.ProgressBar
        Me.PB_Images_02 = New System.Windows.Forms.PictureBox
        Me.PBAR_Images_07 = New System.Windows.Forms.ProgressBar
        Me.PB_Images_07 = New System.Windows.Forms.PictureBox
        Me.Label_Images_Page = New System.Windows.Forms.Label
        Me.Label_Images_Next = New System.Windows.Forms.Label
        Me.PB_Images_Next = New System.Windows.Forms.PictureBox
        Me.Label_Images_Prev = New System.Windows.Forms.Label
        Me.PB_Images_Prev = New System.Windows.Forms.PictureBox
        Me.PBAR_Images_01 = New System.Windows.Forms.ProgressBar
        Me.PB_Images_01 = New System.Windows.Forms.PictureBox
        Me.PBAR_Cast = New System.Windows.Forms.ProgressBar
        Me.PB_Cast_Actor = New System.Windows.Forms.PictureBox
        Me.TabPage_Posters = New System.Windows.Forms.TabPage
        Me.Label_Posters_Page = New System.Windows.Forms.Label
        Me.PBAR_Posters_6 = New System.Windows.Forms.ProgressBar
        Me.PBAR_Posters_5 = New System.Windows.Forms.ProgressBar
        Me.PBAR_Posters_4 = New System.Windows.Forms.ProgressBar
        Me.PBAR_Posters_3 = New System.Windows.Forms.ProgressBar
        Me.PBAR_Posters_2 = New System.Windows.Forms.ProgressBar
        Me.PBAR_Posters_1 = New System.Windows.Forms.ProgressBar
        Me.PB_DWL_Screens = New System.Windows.Forms.PictureBox
        Me.PB_DWL_Posters = New System.Windows.Forms.PictureBox
        Me.Label_Posters_Next = New System.Windows.Forms.Label
        Me.PB_Posters_Next = New System.Windows.Forms.PictureBox
        Me.Label_Posters_Prev = New System.Windows.Forms.Label
        Me.PB_Posters_Prev = New System.Windows.Forms.PictureBox
        Me.PB_Posters_5 = New System.Windows.Forms.PictureBox
        Me.PB_Posters_3 = New System.Windows.Forms.PictureBox
        Me.PB_Posters_2 = New System.Windows.Forms.PictureBox
        Me.PB_Posters_4 = New System.Windows.Forms.PictureBox
        Me.PB_Posters_1 = New System.Windows.Forms.PictureBox
        Me.PB_Blank_Actor = New System.Windows.Forms.PictureBox
        Me.PB_Posters_6 = New System.Windows.Forms.PictureBox
        Me.TabPage_Fanart = New System.Windows.Forms.TabPage
        Me.PB_Fanart_Next = New System.Windows.Forms.PictureBox
        Me.Label_Fanart_Page = New System.Windows.Forms.Label
        Me.PB_Fanart_Prev = New System.Windows.Forms.PictureBox
        Me.PBAR_Fanart_6 = New System.Windows.Forms.ProgressBar
        Me.PBAR_Fanart_5 = New System.Windows.Forms.ProgressBar
        Me.PBAR_Fanart_4 = New System.Windows.Forms.ProgressBar
        Me.PBAR_Fanart_3 = New System.Windows.Forms.ProgressBar
        Me.PBAR_Fanart_2 = New System.Windows.Forms.ProgressBar
        Me.PBAR_Fanart_1 = New System.Windows.Forms.ProgressBar
        Me.PB_DWL_Fanart = New System.Windows.Forms.PictureBox
        Me.Label_Fanart_Next = New System.Windows.Forms.Label
        Me.Label_Fanart_Prev = New System.Windows.Forms.Label
        Me.PB_Fanart_6 = New System.Windows.Forms.PictureBox
        Me.PB_Fanart_5 = New System.Windows.Forms.PictureBox
        Me.PB_Fanart_4 = New System.Windows.Forms.PictureBox
        Me.PB_Fanart_3 = New System.Windows.Forms.PictureBox
        Me.PB_Fanart_2 = New System.Windows.Forms.PictureBox
        Me.PB_Fanart_1 = New System.Windows.Forms.PictureBox
        Me.TabPage_Video = New System.Windows.Forms.TabPage
        Me.Label_Video_Disclaimer = New System.Windows.Forms.Label
        Me.Label_Video_Line = New System.Windows.Forms.Label
        Me.Label_Video_URL = New System.Windows.Forms.Label
        Me.Label_Video_Series = New System.Windows.Forms.Label
        Me.WebBrowser_Video = New System.Windows.Forms.WebBrowser
        Me.TabPage_Bloopers = New System.Windows.Forms.TabPage
        Me.PB_Bloopers_6 = New System.Windows.Forms.PictureBox
        Me.PB_Bloopers_5 = New System.Windows.Forms.PictureBox
        Me.PB_Bloopers_4 = New System.Windows.Forms.PictureBox
        Me.PB_Bloopers_3 = New System.Windows.Forms.PictureBox
        Me.PB_Bloopers_2 = New System.Windows.Forms.PictureBox
        Me.PB_Bloopers_1 = New System.Windows.Forms.PictureBox
        Me.Label_Line_Bloopers = New System.Windows.Forms.Label
        Me.Label_Bloopers_Indexed = New System.Windows.Forms.Label
        Me.Label_Bloopers_Disclaimer = New System.Windows.Forms.Label
        Me.PB_Rotate_Bloopers = New System.Windows.Forms.PictureBox
        Me.PB_Bloopers_Search = New System.Windows.Forms.PictureBox
        Me.TB_Bloopers_Search = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.ListView_Bloopers = New System.Windows.Forms.ListView
        Me.ColumnHeader_Bloopers = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.Label20 = New System.Windows.Forms.Label
        Me.WebBrowser_Bloopers = New System.Windows.Forms.WebBrowser
        Me.PB_Search_Clear = New System.Windows.Forms.PictureBox
        Me.PB_Search_Movie = New System.Windows.Forms.PictureBox
        Me.TB_Filter = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.PBAR_Tree = New System.Windows.Forms.ProgressBar
        Me.PB_Config = New System.Windows.Forms.PictureBox
        Me.PictureBox_Star0 = New System.Windows.Forms.PictureBox
        Me.PictureBox_Star1 = New System.Windows.Forms.PictureBox
        Me.PictureBox_Star2 = New System.Windows.Forms.PictureBox
        Me.Lbl_Status = New System.Windows.Forms.Label
        Me.PB_Donate = New System.Windows.Forms.PictureBox
        Me.Label_Config = New System.Windows.Forms.Label
        Me.PB_PRG_Icon = New System.Windows.Forms.PictureBox
        Me.Label_PRG_Title = New System.Windows.Forms.Label
        Me.PB_About = New System.Windows.Forms.PictureBox
        Me.PB_UpdateAll = New System.Windows.Forms.PictureBox
        Me.Label_UpdateAll = New System.Windows.Forms.Label
        Me.PB_RND_IMG_1 = New System.Windows.Forms.PictureBox
        Me.PB_RND_IMG_2 = New System.Windows.Forms.PictureBox
        Me.PB_RND_IMG_3 = New System.Windows.Forms.PictureBox
        Me.PB_RND_IMG_4 = New System.Windows.Forms.PictureBox
        Me.Timer_Fanart = New System.Windows.Forms.Timer(Me.components)
        Me.PB_Rotate_Fanart = New System.Windows.Forms.PictureBox
        Me.PB_Facebook = New System.Windows.Forms.PictureBox
        Me.CMS_Images = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSM_Browse_Path = New System.Windows.Forms.ToolStripMenuItem
        Me.TSM_Copy_Img_File = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.TSM_Copy_Img = New System.Windows.Forms.ToolStripMenuItem
        Me.TSM_Copy_ImgTmb = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_NoImage = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.PB_CompactDB = New System.Windows.Forms.PictureBox
        Me.Label_CompactDB = New System.Windows.Forms.Label
        Me.CMS_Info = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSM_Info = New System.Windows.Forms.ToolStripMenuItem
        Me.Label_Data_Line = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label_About = New System.Windows.Forms.Label
        Me.Label_ScanDir = New System.Windows.Forms.Label
        Me.PB_ScanDir = New System.Windows.Forms.PictureBox
        Me.FolderBrowserDialog_Movie = New System.Windows.Forms.FolderBrowserDialog
        Me.WebBrowser_Stats = New System.Windows.Forms.WebBrowser
        Me.Timer_Alert = New System.Windows.Forms.Timer(Me.components)
        Me.CMS_Movie.SuspendLayout()
        Me.TabControl_Tv.SuspendLayout()
        Me.TabPage_AddSeries.SuspendLayout()
        Me.GroupBox_Wait.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_GetData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Add_Movie, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_SearchBanner, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Series.SuspendLayout()
        CType(Me.PB_Location_C, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Location_M, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Location, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Movie_Backdrop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Star_10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Star_9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Star_8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Star_7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Star_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Star_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Star_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Star_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Star_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Star_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Movie_Poster, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Cast.SuspendLayout()
        CType(Me.PB_NOT_Screens, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_NOT_Seasons, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl_Cast.SuspendLayout()
        Me.TabPage_Biography.SuspendLayout()
        Me.TabPage_Filmography.SuspendLayout()
        Me.TabPage_Images.SuspendLayout()
        CType(Me.PB_Images_12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Images_06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Images_11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Images_05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Images_10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Images_04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Images_09, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Images_03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Images_08, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Images_02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Images_07, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Images_Next, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Images_Prev, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Images_01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Cast_Actor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Posters.SuspendLayout()
        CType(Me.PB_DWL_Screens, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_DWL_Posters, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Posters_Next, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Posters_Prev, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Posters_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Posters_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Posters_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Posters_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Posters_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Blank_Actor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Posters_6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Fanart.SuspendLayout()
        CType(Me.PB_Fanart_Next, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Fanart_Prev, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_DWL_Fanart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Fanart_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Fanart_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Fanart_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Fanart_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Fanart_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Fanart_1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Video.SuspendLayout()
        Me.TabPage_Bloopers.SuspendLayout()
        CType(Me.PB_Bloopers_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Bloopers_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Bloopers_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Bloopers_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Bloopers_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Bloopers_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Rotate_Bloopers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Bloopers_Search, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Search_Clear, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Search_Movie, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Config, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Star0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Star1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Star2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Donate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_PRG_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_About, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_UpdateAll, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_RND_IMG_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_RND_IMG_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_RND_IMG_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_RND_IMG_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Rotate_Fanart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Facebook, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMS_Images.SuspendLayout()
        Me.CMS_NoImage.SuspendLayout()
        CType(Me.PB_CompactDB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMS_Info.SuspendLayout()
        CType(Me.PB_ScanDir, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TreeView_TV
        '
        Me.TreeView_TV.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TreeView_TV.BackColor = System.Drawing.Color.White
        Me.TreeView_TV.ForeColor = System.Drawing.Color.Black
        Me.TreeView_TV.ImageIndex = 0
        Me.TreeView_TV.ImageList = Me.IMG_List
        Me.TreeView_TV.Location = New System.Drawing.Point(3, 92)
        Me.TreeView_TV.Name = "TreeView_TV"
        TreeNode1.Name = ""
        TreeNode1.Text = "Ep. 01 - Title"
        TreeNode2.Name = ""
        TreeNode2.Text = "Ep. 02 - Title"
        TreeNode3.Name = ""
        TreeNode3.Text = "long title - long title - long title - long title - long title - long title - " & _
            "long title - long title - long title"
        TreeNode4.Name = ""
        TreeNode4.Text = "Nodo5"
        TreeNode5.Name = ""
        TreeNode5.Text = "Season 1"
        TreeNode6.Name = ""
        TreeNode6.Text = "Nodo7"
        TreeNode7.Name = ""
        TreeNode7.Text = "Nodo8"
        TreeNode8.Name = ""
        TreeNode8.Text = "Nodo9"
        TreeNode9.Name = ""
        TreeNode9.Text = "Nodo6"
        TreeNode10.Name = ""
        TreeNode10.Text = "Title"
        Me.TreeView_TV.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode10})
        Me.TreeView_TV.SelectedImageIndex = 0
        Me.TreeView_TV.Size = New System.Drawing.Size(363, 555)
        Me.TreeView_TV.TabIndex = 0
        '
        'IMG_List
        '
        Me.IMG_List.ImageStream = CType(resources.GetObject("IMG_List.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.IMG_List.TransparentColor = System.Drawing.Color.Transparent
        Me.IMG_List.Images.SetKeyName(0, "Category")
        Me.IMG_List.Images.SetKeyName(1, "Series")
        Me.IMG_List.Images.SetKeyName(2, "Season")
        Me.IMG_List.Images.SetKeyName(3, "ToWatch")
        Me.IMG_List.Images.SetKeyName(4, "Watched")
        '
        'CMS_Movie
        '
        Me.CMS_Movie.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSM_Upd_Movie, Me.TSM_Del_Movie, Me.ToolStripSeparator1, Me.TSCB_Movie})
        Me.CMS_Movie.Name = "ContextMenuStrip_Tree"
        Me.CMS_Movie.ShowImageMargin = False
        Me.CMS_Movie.Size = New System.Drawing.Size(157, 79)
        '
        'TSM_Upd_Movie
        '
        Me.TSM_Upd_Movie.Name = "TSM_Upd_Movie"
        Me.TSM_Upd_Movie.Size = New System.Drawing.Size(156, 22)
        Me.TSM_Upd_Movie.Text = "Update movie info"
        '
        'TSM_Del_Movie
        '
        Me.TSM_Del_Movie.BackColor = System.Drawing.Color.White
        Me.TSM_Del_Movie.ForeColor = System.Drawing.Color.Black
        Me.TSM_Del_Movie.Name = "TSM_Del_Movie"
        Me.TSM_Del_Movie.Size = New System.Drawing.Size(156, 22)
        Me.TSM_Del_Movie.Text = "Delete movie"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(153, 6)
        '
        'TSCB_Movie
        '
        Me.TSCB_Movie.BackColor = System.Drawing.Color.White
        Me.TSCB_Movie.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TSCB_Movie.ForeColor = System.Drawing.Color.Black
        Me.TSCB_Movie.Name = "TSCB_Movie"
        Me.TSCB_Movie.Size = New System.Drawing.Size(121, 21)
        '
        'ListView_Cast
        '
        Me.ListView_Cast.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ListView_Cast.BackColor = System.Drawing.Color.White
        Me.ListView_Cast.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.ListView_Cast.ForeColor = System.Drawing.Color.Black
        Me.ListView_Cast.FullRowSelect = True
        Me.ListView_Cast.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1})
        Me.ListView_Cast.Location = New System.Drawing.Point(3, 3)
        Me.ListView_Cast.MultiSelect = False
        Me.ListView_Cast.Name = "ListView_Cast"
        Me.ListView_Cast.Size = New System.Drawing.Size(425, 160)
        Me.ListView_Cast.TabIndex = 1
        Me.ListView_Cast.UseCompatibleStateImageBehavior = False
        Me.ListView_Cast.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Actor"
        Me.ColumnHeader1.Width = 187
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Role"
        Me.ColumnHeader2.Width = 207
        '
        'TabControl_Tv
        '
        Me.TabControl_Tv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl_Tv.Controls.Add(Me.TabPage_AddSeries)
        Me.TabControl_Tv.Controls.Add(Me.TabPage_Series)
        Me.TabControl_Tv.Controls.Add(Me.TabPage_Cast)
        Me.TabControl_Tv.Controls.Add(Me.TabPage_Posters)
        Me.TabControl_Tv.Controls.Add(Me.TabPage_Fanart)
        Me.TabControl_Tv.Controls.Add(Me.TabPage_Video)
        Me.TabControl_Tv.Controls.Add(Me.TabPage_Bloopers)
        Me.TabControl_Tv.ItemSize = New System.Drawing.Size(75, 18)
        Me.TabControl_Tv.Location = New System.Drawing.Point(370, 72)
        Me.TabControl_Tv.Name = "TabControl_Tv"
        Me.TabControl_Tv.SelectedIndex = 0
        Me.TabControl_Tv.Size = New System.Drawing.Size(550, 509)
        Me.TabControl_Tv.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabControl_Tv.TabIndex = 3
        '
        'TabPage_AddSeries
        '
        Me.TabPage_AddSeries.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage_AddSeries.Controls.Add(Me.GroupBox_Wait)
        Me.TabPage_AddSeries.Controls.Add(Me.Button_Add_Movie)
        Me.TabPage_AddSeries.Controls.Add(Me.TB_SearchOverview)
        Me.TabPage_AddSeries.Controls.Add(Me.Label1)
        Me.TabPage_AddSeries.Controls.Add(Me.CB_Category)
        Me.TabPage_AddSeries.Controls.Add(Me.PBAR_SearchBanner)
        Me.TabPage_AddSeries.Controls.Add(Me.PB_GetData)
        Me.TabPage_AddSeries.Controls.Add(Me.TB_SearchMovie)
        Me.TabPage_AddSeries.Controls.Add(Me.Label13)
        Me.TabPage_AddSeries.Controls.Add(Me.PB_Add_Movie)
        Me.TabPage_AddSeries.Controls.Add(Me.ListView_SearchMovie)
        Me.TabPage_AddSeries.Controls.Add(Me.PB_SearchBanner)
        Me.TabPage_AddSeries.ForeColor = System.Drawing.Color.Black
        Me.TabPage_AddSeries.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_AddSeries.Name = "TabPage_AddSeries"
        Me.TabPage_AddSeries.Size = New System.Drawing.Size(542, 483)
        Me.TabPage_AddSeries.TabIndex = 4
        Me.TabPage_AddSeries.Text = "Add movie"
        Me.TabPage_AddSeries.UseVisualStyleBackColor = True
        '
        'GroupBox_Wait
        '
        Me.GroupBox_Wait.BackColor = System.Drawing.Color.Lavender
        Me.GroupBox_Wait.Controls.Add(Me.Label11)
        Me.GroupBox_Wait.Controls.Add(Me.PictureBox1)
        Me.GroupBox_Wait.Location = New System.Drawing.Point(90, 72)
        Me.GroupBox_Wait.Name = "GroupBox_Wait"
        Me.GroupBox_Wait.Size = New System.Drawing.Size(258, 78)
        Me.GroupBox_Wait.TabIndex = 91
        Me.GroupBox_Wait.TabStop = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(65, 25)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(177, 31)
        Me.Label11.TabIndex = 72
        Me.Label11.Text = "Please wait..."
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(9, 17)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(50, 50)
        Me.PictureBox1.TabIndex = 71
        Me.PictureBox1.TabStop = False
        '
        'Button_Add_Movie
        '
        Me.Button_Add_Movie.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Add_Movie.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Add_Movie.Location = New System.Drawing.Point(396, 451)
        Me.Button_Add_Movie.Name = "Button_Add_Movie"
        Me.Button_Add_Movie.Size = New System.Drawing.Size(135, 23)
        Me.Button_Add_Movie.TabIndex = 87
        Me.Button_Add_Movie.Text = "Add movie to database"
        Me.Button_Add_Movie.UseVisualStyleBackColor = True
        '
        'TB_SearchOverview
        '
        Me.TB_SearchOverview.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TB_SearchOverview.BackColor = System.Drawing.Color.White
        Me.TB_SearchOverview.ForeColor = System.Drawing.Color.Black
        Me.TB_SearchOverview.Location = New System.Drawing.Point(5, 172)
        Me.TB_SearchOverview.Name = "TB_SearchOverview"
        Me.TB_SearchOverview.ReadOnly = True
        Me.TB_SearchOverview.Size = New System.Drawing.Size(528, 274)
        Me.TB_SearchOverview.TabIndex = 86
        Me.TB_SearchOverview.Text = ""
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.Gainsboro
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Image = CType(resources.GetObject("Label1.Image"), System.Drawing.Image)
        Me.Label1.Location = New System.Drawing.Point(5, 453)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 20)
        Me.Label1.TabIndex = 84
        Me.Label1.Text = "Category"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CB_Category
        '
        Me.CB_Category.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CB_Category.BackColor = System.Drawing.Color.White
        Me.CB_Category.ForeColor = System.Drawing.Color.Black
        Me.CB_Category.FormattingEnabled = True
        Me.CB_Category.Location = New System.Drawing.Point(79, 453)
        Me.CB_Category.MaximumSize = New System.Drawing.Size(250, 0)
        Me.CB_Category.MinimumSize = New System.Drawing.Size(250, 0)
        Me.CB_Category.Name = "CB_Category"
        Me.CB_Category.Size = New System.Drawing.Size(250, 21)
        Me.CB_Category.TabIndex = 83
        '
        'PBAR_SearchBanner
        '
        Me.PBAR_SearchBanner.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PBAR_SearchBanner.BackColor = System.Drawing.Color.White
        Me.PBAR_SearchBanner.Location = New System.Drawing.Point(442, 154)
        Me.PBAR_SearchBanner.Name = "PBAR_SearchBanner"
        Me.PBAR_SearchBanner.Size = New System.Drawing.Size(88, 10)
        Me.PBAR_SearchBanner.TabIndex = 82
        Me.PBAR_SearchBanner.Value = 51
        Me.PBAR_SearchBanner.Visible = False
        '
        'PB_GetData
        '
        Me.PB_GetData.BackColor = System.Drawing.Color.Transparent
        Me.PB_GetData.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_GetData.Image = CType(resources.GetObject("PB_GetData.Image"), System.Drawing.Image)
        Me.PB_GetData.Location = New System.Drawing.Point(511, 5)
        Me.PB_GetData.Name = "PB_GetData"
        Me.PB_GetData.Size = New System.Drawing.Size(20, 20)
        Me.PB_GetData.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PB_GetData.TabIndex = 56
        Me.PB_GetData.TabStop = False
        '
        'TB_SearchMovie
        '
        Me.TB_SearchMovie.BackColor = System.Drawing.Color.Azure
        Me.TB_SearchMovie.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_SearchMovie.ForeColor = System.Drawing.Color.Black
        Me.TB_SearchMovie.Location = New System.Drawing.Point(124, 5)
        Me.TB_SearchMovie.Name = "TB_SearchMovie"
        Me.TB_SearchMovie.Size = New System.Drawing.Size(382, 20)
        Me.TB_SearchMovie.TabIndex = 51
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Gainsboro
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Image = CType(resources.GetObject("Label13.Image"), System.Drawing.Image)
        Me.Label13.Location = New System.Drawing.Point(5, 6)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(113, 20)
        Me.Label13.TabIndex = 54
        Me.Label13.Text = "Movie to search"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PB_Add_Movie
        '
        Me.PB_Add_Movie.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB_Add_Movie.BackColor = System.Drawing.Color.Transparent
        Me.PB_Add_Movie.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Add_Movie.Image = CType(resources.GetObject("PB_Add_Movie.Image"), System.Drawing.Image)
        Me.PB_Add_Movie.Location = New System.Drawing.Point(374, 453)
        Me.PB_Add_Movie.Name = "PB_Add_Movie"
        Me.PB_Add_Movie.Size = New System.Drawing.Size(20, 20)
        Me.PB_Add_Movie.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PB_Add_Movie.TabIndex = 46
        Me.PB_Add_Movie.TabStop = False
        '
        'ListView_SearchMovie
        '
        Me.ListView_SearchMovie.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ListView_SearchMovie.BackColor = System.Drawing.Color.White
        Me.ListView_SearchMovie.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader_ID, Me.ColumnHeader_Series, Me.ColumnHeader_Aired})
        Me.ListView_SearchMovie.FullRowSelect = True
        Me.ListView_SearchMovie.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem2})
        Me.ListView_SearchMovie.Location = New System.Drawing.Point(5, 28)
        Me.ListView_SearchMovie.Name = "ListView_SearchMovie"
        Me.ListView_SearchMovie.Size = New System.Drawing.Size(429, 138)
        Me.ListView_SearchMovie.TabIndex = 58
        Me.ListView_SearchMovie.UseCompatibleStateImageBehavior = False
        Me.ListView_SearchMovie.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader_ID
        '
        Me.ColumnHeader_ID.Text = "ID"
        Me.ColumnHeader_ID.Width = 68
        '
        'ColumnHeader_Series
        '
        Me.ColumnHeader_Series.Text = "Movie title"
        Me.ColumnHeader_Series.Width = 252
        '
        'ColumnHeader_Aired
        '
        Me.ColumnHeader_Aired.Text = "Release date"
        Me.ColumnHeader_Aired.Width = 83
        '
        'PB_SearchBanner
        '
        Me.PB_SearchBanner.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB_SearchBanner.BackColor = System.Drawing.Color.Transparent
        Me.PB_SearchBanner.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_SearchBanner.Location = New System.Drawing.Point(440, 28)
        Me.PB_SearchBanner.Name = "PB_SearchBanner"
        Me.PB_SearchBanner.Size = New System.Drawing.Size(92, 138)
        Me.PB_SearchBanner.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_SearchBanner.TabIndex = 59
        Me.PB_SearchBanner.TabStop = False
        '
        'TabPage_Series
        '
        Me.TabPage_Series.BackColor = System.Drawing.Color.Gainsboro
        Me.TabPage_Series.Controls.Add(Me.Label15)
        Me.TabPage_Series.Controls.Add(Me.TB_Movie_Language)
        Me.TabPage_Series.Controls.Add(Me.TB_Movie_Overview)
        Me.TabPage_Series.Controls.Add(Me.Label2)
        Me.TabPage_Series.Controls.Add(Me.TB_Movie_Studio)
        Me.TabPage_Series.Controls.Add(Me.Label3)
        Me.TabPage_Series.Controls.Add(Me.TB_Movie_Country)
        Me.TabPage_Series.Controls.Add(Me.Label_Revenue)
        Me.TabPage_Series.Controls.Add(Me.Label14)
        Me.TabPage_Series.Controls.Add(Me.Label_Budget)
        Me.TabPage_Series.Controls.Add(Me.Label5)
        Me.TabPage_Series.Controls.Add(Me.TB_Movie_Votes)
        Me.TabPage_Series.Controls.Add(Me.PB_Location_C)
        Me.TabPage_Series.Controls.Add(Me.PB_Location_M)
        Me.TabPage_Series.Controls.Add(Me.PB_Location)
        Me.TabPage_Series.Controls.Add(Me.CB_Movie_Location)
        Me.TabPage_Series.Controls.Add(Me.Label8)
        Me.TabPage_Series.Controls.Add(Me.TB_Movie_Runtime)
        Me.TabPage_Series.Controls.Add(Me.Label4)
        Me.TabPage_Series.Controls.Add(Me.CK_Watched)
        Me.TabPage_Series.Controls.Add(Me.PBAR_Screen)
        Me.TabPage_Series.Controls.Add(Me.PBAR_Season)
        Me.TabPage_Series.Controls.Add(Me.PB_Movie_Backdrop)
        Me.TabPage_Series.Controls.Add(Me.PB_Star_10)
        Me.TabPage_Series.Controls.Add(Me.PB_Star_9)
        Me.TabPage_Series.Controls.Add(Me.PB_Star_8)
        Me.TabPage_Series.Controls.Add(Me.PB_Star_7)
        Me.TabPage_Series.Controls.Add(Me.PB_Star_6)
        Me.TabPage_Series.Controls.Add(Me.PB_Star_5)
        Me.TabPage_Series.Controls.Add(Me.PB_Star_4)
        Me.TabPage_Series.Controls.Add(Me.PB_Star_3)
        Me.TabPage_Series.Controls.Add(Me.PB_Star_2)
        Me.TabPage_Series.Controls.Add(Me.PB_Star_1)
        Me.TabPage_Series.Controls.Add(Me.Label_Line)
        Me.TabPage_Series.Controls.Add(Me.Label_EpOverview)
        Me.TabPage_Series.Controls.Add(Me.Label10)
        Me.TabPage_Series.Controls.Add(Me.TB_Movie_Genre)
        Me.TabPage_Series.Controls.Add(Me.Label9)
        Me.TabPage_Series.Controls.Add(Me.TB_Movie_PG)
        Me.TabPage_Series.Controls.Add(Me.PB_Movie_Poster)
        Me.TabPage_Series.Controls.Add(Me.Label7)
        Me.TabPage_Series.Controls.Add(Me.TB_Movie_Director)
        Me.TabPage_Series.Controls.Add(Me.Label6)
        Me.TabPage_Series.Controls.Add(Me.TB_Movie_Writer)
        Me.TabPage_Series.Controls.Add(Me.TB_Movie_Released)
        Me.TabPage_Series.Controls.Add(Me.TB_Movie_Title)
        Me.TabPage_Series.Controls.Add(Me.TB_Movie_Tagline)
        Me.TabPage_Series.ForeColor = System.Drawing.Color.Black
        Me.TabPage_Series.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Series.Name = "TabPage_Series"
        Me.TabPage_Series.Size = New System.Drawing.Size(542, 483)
        Me.TabPage_Series.TabIndex = 0
        Me.TabPage_Series.Text = "Movie info"
        Me.TabPage_Series.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Gainsboro
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Image = CType(resources.GetObject("Label15.Image"), System.Drawing.Image)
        Me.Label15.Location = New System.Drawing.Point(115, 158)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(74, 20)
        Me.Label15.TabIndex = 109
        Me.Label15.Text = "Language"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TB_Movie_Language
        '
        Me.TB_Movie_Language.BackColor = System.Drawing.Color.White
        Me.TB_Movie_Language.ForeColor = System.Drawing.Color.Black
        Me.TB_Movie_Language.Location = New System.Drawing.Point(195, 158)
        Me.TB_Movie_Language.Name = "TB_Movie_Language"
        Me.TB_Movie_Language.ReadOnly = True
        Me.TB_Movie_Language.Size = New System.Drawing.Size(341, 20)
        Me.TB_Movie_Language.TabIndex = 108
        Me.TB_Movie_Language.Text = "English"
        '
        'TB_Movie_Overview
        '
        Me.TB_Movie_Overview.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TB_Movie_Overview.BackColor = System.Drawing.Color.White
        Me.TB_Movie_Overview.ForeColor = System.Drawing.Color.Black
        Me.TB_Movie_Overview.Location = New System.Drawing.Point(3, 354)
        Me.TB_Movie_Overview.Multiline = True
        Me.TB_Movie_Overview.Name = "TB_Movie_Overview"
        Me.TB_Movie_Overview.ReadOnly = True
        Me.TB_Movie_Overview.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TB_Movie_Overview.Size = New System.Drawing.Size(325, 124)
        Me.TB_Movie_Overview.TabIndex = 107
        Me.TB_Movie_Overview.Text = resources.GetString("TB_Movie_Overview.Text")
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Gainsboro
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Image = CType(resources.GetObject("Label2.Image"), System.Drawing.Image)
        Me.Label2.Location = New System.Drawing.Point(115, 258)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 20)
        Me.Label2.TabIndex = 106
        Me.Label2.Text = "Studio"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TB_Movie_Studio
        '
        Me.TB_Movie_Studio.BackColor = System.Drawing.Color.White
        Me.TB_Movie_Studio.ForeColor = System.Drawing.Color.Black
        Me.TB_Movie_Studio.Location = New System.Drawing.Point(184, 258)
        Me.TB_Movie_Studio.Multiline = True
        Me.TB_Movie_Studio.Name = "TB_Movie_Studio"
        Me.TB_Movie_Studio.ReadOnly = True
        Me.TB_Movie_Studio.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TB_Movie_Studio.Size = New System.Drawing.Size(352, 64)
        Me.TB_Movie_Studio.TabIndex = 105
        Me.TB_Movie_Studio.Text = "Twentieth Century Fox Film Corporation" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Marvel Enterprises" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Donners' Company" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ingenious Film Partners"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Gainsboro
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Image = CType(resources.GetObject("Label3.Image"), System.Drawing.Image)
        Me.Label3.Location = New System.Drawing.Point(115, 183)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(74, 20)
        Me.Label3.TabIndex = 104
        Me.Label3.Text = "Country"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TB_Movie_Country
        '
        Me.TB_Movie_Country.BackColor = System.Drawing.Color.White
        Me.TB_Movie_Country.ForeColor = System.Drawing.Color.Black
        Me.TB_Movie_Country.Location = New System.Drawing.Point(195, 183)
        Me.TB_Movie_Country.Name = "TB_Movie_Country"
        Me.TB_Movie_Country.ReadOnly = True
        Me.TB_Movie_Country.Size = New System.Drawing.Size(341, 20)
        Me.TB_Movie_Country.TabIndex = 103
        Me.TB_Movie_Country.Text = "United Kingdom, Canada, United States"
        '
        'Label_Revenue
        '
        Me.Label_Revenue.AutoSize = True
        Me.Label_Revenue.BackColor = System.Drawing.Color.Transparent
        Me.Label_Revenue.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Revenue.Location = New System.Drawing.Point(5, 260)
        Me.Label_Revenue.Name = "Label_Revenue"
        Me.Label_Revenue.Size = New System.Drawing.Size(94, 16)
        Me.Label_Revenue.TabIndex = 102
        Me.Label_Revenue.Text = "$6,572,000,000"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(5, 242)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(66, 16)
        Me.Label14.TabIndex = 101
        Me.Label14.Text = "Revenue:"
        '
        'Label_Budget
        '
        Me.Label_Budget.AutoSize = True
        Me.Label_Budget.BackColor = System.Drawing.Color.Transparent
        Me.Label_Budget.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Budget.Location = New System.Drawing.Point(5, 211)
        Me.Label_Budget.Name = "Label_Budget"
        Me.Label_Budget.Size = New System.Drawing.Size(94, 16)
        Me.Label_Budget.TabIndex = 100
        Me.Label_Budget.Text = "$2,300,000,000"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(5, 193)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(54, 16)
        Me.Label5.TabIndex = 99
        Me.Label5.Text = "Budget:"
        '
        'TB_Movie_Votes
        '
        Me.TB_Movie_Votes.AutoSize = True
        Me.TB_Movie_Votes.BackColor = System.Drawing.Color.Transparent
        Me.TB_Movie_Votes.Location = New System.Drawing.Point(318, 30)
        Me.TB_Movie_Votes.Name = "TB_Movie_Votes"
        Me.TB_Movie_Votes.Size = New System.Drawing.Size(89, 13)
        Me.TB_Movie_Votes.TabIndex = 94
        Me.TB_Movie_Votes.Text = "7.5/10 (34 votes)"
        '
        'PB_Location_C
        '
        Me.PB_Location_C.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB_Location_C.BackColor = System.Drawing.Color.Transparent
        Me.PB_Location_C.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Location_C.Image = CType(resources.GetObject("PB_Location_C.Image"), System.Drawing.Image)
        Me.PB_Location_C.Location = New System.Drawing.Point(356, 464)
        Me.PB_Location_C.Name = "PB_Location_C"
        Me.PB_Location_C.Size = New System.Drawing.Size(16, 16)
        Me.PB_Location_C.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Location_C.TabIndex = 90
        Me.PB_Location_C.TabStop = False
        Me.PB_Location_C.Visible = False
        '
        'PB_Location_M
        '
        Me.PB_Location_M.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB_Location_M.BackColor = System.Drawing.Color.Transparent
        Me.PB_Location_M.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Location_M.Image = CType(resources.GetObject("PB_Location_M.Image"), System.Drawing.Image)
        Me.PB_Location_M.Location = New System.Drawing.Point(334, 464)
        Me.PB_Location_M.Name = "PB_Location_M"
        Me.PB_Location_M.Size = New System.Drawing.Size(16, 16)
        Me.PB_Location_M.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Location_M.TabIndex = 89
        Me.PB_Location_M.TabStop = False
        Me.PB_Location_M.Visible = False
        '
        'PB_Location
        '
        Me.PB_Location.BackColor = System.Drawing.Color.Transparent
        Me.PB_Location.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Location.Location = New System.Drawing.Point(518, 236)
        Me.PB_Location.Name = "PB_Location"
        Me.PB_Location.Size = New System.Drawing.Size(16, 16)
        Me.PB_Location.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Location.TabIndex = 88
        Me.PB_Location.TabStop = False
        '
        'CB_Movie_Location
        '
        Me.CB_Movie_Location.BackColor = System.Drawing.Color.White
        Me.CB_Movie_Location.ForeColor = System.Drawing.Color.Black
        Me.CB_Movie_Location.FormattingEnabled = True
        Me.CB_Movie_Location.Location = New System.Drawing.Point(347, 233)
        Me.CB_Movie_Location.MaximumSize = New System.Drawing.Size(230, 0)
        Me.CB_Movie_Location.Name = "CB_Movie_Location"
        Me.CB_Movie_Location.Size = New System.Drawing.Size(168, 21)
        Me.CB_Movie_Location.TabIndex = 87
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Gainsboro
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Image = CType(resources.GetObject("Label8.Image"), System.Drawing.Image)
        Me.Label8.Location = New System.Drawing.Point(281, 233)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(62, 20)
        Me.Label8.TabIndex = 86
        Me.Label8.Text = "Location"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TB_Movie_Runtime
        '
        Me.TB_Movie_Runtime.BackColor = System.Drawing.Color.White
        Me.TB_Movie_Runtime.ForeColor = System.Drawing.Color.Black
        Me.TB_Movie_Runtime.Location = New System.Drawing.Point(487, 27)
        Me.TB_Movie_Runtime.Name = "TB_Movie_Runtime"
        Me.TB_Movie_Runtime.ReadOnly = True
        Me.TB_Movie_Runtime.Size = New System.Drawing.Size(49, 20)
        Me.TB_Movie_Runtime.TabIndex = 84
        Me.TB_Movie_Runtime.Text = "104 m."
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Gainsboro
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Image = CType(resources.GetObject("Label4.Image"), System.Drawing.Image)
        Me.Label4.Location = New System.Drawing.Point(426, 27)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 20)
        Me.Label4.TabIndex = 83
        Me.Label4.Text = "Runtime"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CK_Watched
        '
        Me.CK_Watched.AutoSize = True
        Me.CK_Watched.BackColor = System.Drawing.Color.Transparent
        Me.CK_Watched.Location = New System.Drawing.Point(22, 166)
        Me.CK_Watched.Name = "CK_Watched"
        Me.CK_Watched.Size = New System.Drawing.Size(70, 17)
        Me.CK_Watched.TabIndex = 82
        Me.CK_Watched.Text = "Watched"
        Me.CK_Watched.UseVisualStyleBackColor = False
        '
        'PBAR_Screen
        '
        Me.PBAR_Screen.BackColor = System.Drawing.Color.White
        Me.PBAR_Screen.Location = New System.Drawing.Point(337, 455)
        Me.PBAR_Screen.Name = "PBAR_Screen"
        Me.PBAR_Screen.Size = New System.Drawing.Size(196, 10)
        Me.PBAR_Screen.TabIndex = 80
        Me.PBAR_Screen.Value = 51
        Me.PBAR_Screen.Visible = False
        '
        'PBAR_Season
        '
        Me.PBAR_Season.BackColor = System.Drawing.Color.White
        Me.PBAR_Season.Location = New System.Drawing.Point(6, 148)
        Me.PBAR_Season.Name = "PBAR_Season"
        Me.PBAR_Season.Size = New System.Drawing.Size(98, 10)
        Me.PBAR_Season.TabIndex = 79
        Me.PBAR_Season.Value = 51
        Me.PBAR_Season.Visible = False
        '
        'PB_Movie_Backdrop
        '
        Me.PB_Movie_Backdrop.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB_Movie_Backdrop.BackColor = System.Drawing.Color.Transparent
        Me.PB_Movie_Backdrop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_Movie_Backdrop.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Movie_Backdrop.Location = New System.Drawing.Point(334, 354)
        Me.PB_Movie_Backdrop.Name = "PB_Movie_Backdrop"
        Me.PB_Movie_Backdrop.Size = New System.Drawing.Size(202, 114)
        Me.PB_Movie_Backdrop.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Movie_Backdrop.TabIndex = 68
        Me.PB_Movie_Backdrop.TabStop = False
        '
        'PB_Star_10
        '
        Me.PB_Star_10.Location = New System.Drawing.Point(296, 27)
        Me.PB_Star_10.Name = "PB_Star_10"
        Me.PB_Star_10.Size = New System.Drawing.Size(16, 16)
        Me.PB_Star_10.TabIndex = 61
        Me.PB_Star_10.TabStop = False
        '
        'PB_Star_9
        '
        Me.PB_Star_9.Location = New System.Drawing.Point(276, 27)
        Me.PB_Star_9.Name = "PB_Star_9"
        Me.PB_Star_9.Size = New System.Drawing.Size(16, 16)
        Me.PB_Star_9.TabIndex = 60
        Me.PB_Star_9.TabStop = False
        '
        'PB_Star_8
        '
        Me.PB_Star_8.Location = New System.Drawing.Point(256, 27)
        Me.PB_Star_8.Name = "PB_Star_8"
        Me.PB_Star_8.Size = New System.Drawing.Size(16, 16)
        Me.PB_Star_8.TabIndex = 59
        Me.PB_Star_8.TabStop = False
        '
        'PB_Star_7
        '
        Me.PB_Star_7.Location = New System.Drawing.Point(236, 27)
        Me.PB_Star_7.Name = "PB_Star_7"
        Me.PB_Star_7.Size = New System.Drawing.Size(16, 16)
        Me.PB_Star_7.TabIndex = 58
        Me.PB_Star_7.TabStop = False
        '
        'PB_Star_6
        '
        Me.PB_Star_6.Location = New System.Drawing.Point(216, 27)
        Me.PB_Star_6.Name = "PB_Star_6"
        Me.PB_Star_6.Size = New System.Drawing.Size(16, 16)
        Me.PB_Star_6.TabIndex = 57
        Me.PB_Star_6.TabStop = False
        '
        'PB_Star_5
        '
        Me.PB_Star_5.Location = New System.Drawing.Point(196, 27)
        Me.PB_Star_5.Name = "PB_Star_5"
        Me.PB_Star_5.Size = New System.Drawing.Size(16, 16)
        Me.PB_Star_5.TabIndex = 56
        Me.PB_Star_5.TabStop = False
        '
        'PB_Star_4
        '
        Me.PB_Star_4.Location = New System.Drawing.Point(176, 27)
        Me.PB_Star_4.Name = "PB_Star_4"
        Me.PB_Star_4.Size = New System.Drawing.Size(16, 16)
        Me.PB_Star_4.TabIndex = 55
        Me.PB_Star_4.TabStop = False
        '
        'PB_Star_3
        '
        Me.PB_Star_3.Location = New System.Drawing.Point(156, 27)
        Me.PB_Star_3.Name = "PB_Star_3"
        Me.PB_Star_3.Size = New System.Drawing.Size(16, 16)
        Me.PB_Star_3.TabIndex = 54
        Me.PB_Star_3.TabStop = False
        '
        'PB_Star_2
        '
        Me.PB_Star_2.Location = New System.Drawing.Point(136, 27)
        Me.PB_Star_2.Name = "PB_Star_2"
        Me.PB_Star_2.Size = New System.Drawing.Size(16, 16)
        Me.PB_Star_2.TabIndex = 53
        Me.PB_Star_2.TabStop = False
        '
        'PB_Star_1
        '
        Me.PB_Star_1.Location = New System.Drawing.Point(116, 27)
        Me.PB_Star_1.Name = "PB_Star_1"
        Me.PB_Star_1.Size = New System.Drawing.Size(16, 16)
        Me.PB_Star_1.TabIndex = 52
        Me.PB_Star_1.TabStop = False
        '
        'Label_Line
        '
        Me.Label_Line.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Line.Location = New System.Drawing.Point(115, 100)
        Me.Label_Line.Name = "Label_Line"
        Me.Label_Line.Size = New System.Drawing.Size(420, 1)
        Me.Label_Line.TabIndex = 51
        '
        'Label_EpOverview
        '
        Me.Label_EpOverview.BackColor = System.Drawing.Color.Gainsboro
        Me.Label_EpOverview.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_EpOverview.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_EpOverview.ForeColor = System.Drawing.Color.Black
        Me.Label_EpOverview.Image = CType(resources.GetObject("Label_EpOverview.Image"), System.Drawing.Image)
        Me.Label_EpOverview.Location = New System.Drawing.Point(3, 331)
        Me.Label_EpOverview.Name = "Label_EpOverview"
        Me.Label_EpOverview.Size = New System.Drawing.Size(533, 20)
        Me.Label_EpOverview.TabIndex = 43
        Me.Label_EpOverview.Text = "Overview"
        Me.Label_EpOverview.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Gainsboro
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Image = CType(resources.GetObject("Label10.Image"), System.Drawing.Image)
        Me.Label10.Location = New System.Drawing.Point(115, 208)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(74, 20)
        Me.Label10.TabIndex = 37
        Me.Label10.Text = "Genre"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TB_Movie_Genre
        '
        Me.TB_Movie_Genre.BackColor = System.Drawing.Color.White
        Me.TB_Movie_Genre.ForeColor = System.Drawing.Color.Black
        Me.TB_Movie_Genre.Location = New System.Drawing.Point(195, 208)
        Me.TB_Movie_Genre.Name = "TB_Movie_Genre"
        Me.TB_Movie_Genre.ReadOnly = True
        Me.TB_Movie_Genre.Size = New System.Drawing.Size(341, 20)
        Me.TB_Movie_Genre.TabIndex = 36
        Me.TB_Movie_Genre.Text = "Action and Adventure, Drama, Science-Fiction"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Gainsboro
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Image = CType(resources.GetObject("Label9.Image"), System.Drawing.Image)
        Me.Label9.Location = New System.Drawing.Point(115, 233)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(62, 20)
        Me.Label9.TabIndex = 35
        Me.Label9.Text = "PG"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TB_Movie_PG
        '
        Me.TB_Movie_PG.BackColor = System.Drawing.Color.White
        Me.TB_Movie_PG.ForeColor = System.Drawing.Color.Black
        Me.TB_Movie_PG.Location = New System.Drawing.Point(184, 233)
        Me.TB_Movie_PG.Name = "TB_Movie_PG"
        Me.TB_Movie_PG.ReadOnly = True
        Me.TB_Movie_PG.Size = New System.Drawing.Size(87, 20)
        Me.TB_Movie_PG.TabIndex = 34
        Me.TB_Movie_PG.Text = "PG-13"
        '
        'PB_Movie_Poster
        '
        Me.PB_Movie_Poster.BackColor = System.Drawing.Color.Transparent
        Me.PB_Movie_Poster.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_Movie_Poster.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Movie_Poster.Location = New System.Drawing.Point(3, 3)
        Me.PB_Movie_Poster.MaximumSize = New System.Drawing.Size(143, 210)
        Me.PB_Movie_Poster.Name = "PB_Movie_Poster"
        Me.PB_Movie_Poster.Size = New System.Drawing.Size(105, 158)
        Me.PB_Movie_Poster.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Movie_Poster.TabIndex = 32
        Me.PB_Movie_Poster.TabStop = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Gainsboro
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Image = CType(resources.GetObject("Label7.Image"), System.Drawing.Image)
        Me.Label7.Location = New System.Drawing.Point(115, 105)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(62, 20)
        Me.Label7.TabIndex = 29
        Me.Label7.Text = "Director"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TB_Movie_Director
        '
        Me.TB_Movie_Director.BackColor = System.Drawing.Color.White
        Me.TB_Movie_Director.ForeColor = System.Drawing.Color.Black
        Me.TB_Movie_Director.Location = New System.Drawing.Point(182, 105)
        Me.TB_Movie_Director.Name = "TB_Movie_Director"
        Me.TB_Movie_Director.ReadOnly = True
        Me.TB_Movie_Director.Size = New System.Drawing.Size(354, 20)
        Me.TB_Movie_Director.TabIndex = 28
        Me.TB_Movie_Director.Text = "T.J. Scott"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Gainsboro
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Image = CType(resources.GetObject("Label6.Image"), System.Drawing.Image)
        Me.Label6.Location = New System.Drawing.Point(115, 131)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(62, 20)
        Me.Label6.TabIndex = 27
        Me.Label6.Text = "Writer"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TB_Movie_Writer
        '
        Me.TB_Movie_Writer.BackColor = System.Drawing.Color.White
        Me.TB_Movie_Writer.ForeColor = System.Drawing.Color.Black
        Me.TB_Movie_Writer.Location = New System.Drawing.Point(182, 131)
        Me.TB_Movie_Writer.Name = "TB_Movie_Writer"
        Me.TB_Movie_Writer.ReadOnly = True
        Me.TB_Movie_Writer.Size = New System.Drawing.Size(354, 20)
        Me.TB_Movie_Writer.TabIndex = 26
        Me.TB_Movie_Writer.Text = "Matt Kiene, Joe Reinkemeyer"
        '
        'TB_Movie_Released
        '
        Me.TB_Movie_Released.BackColor = System.Drawing.Color.White
        Me.TB_Movie_Released.ForeColor = System.Drawing.Color.Black
        Me.TB_Movie_Released.Location = New System.Drawing.Point(461, 3)
        Me.TB_Movie_Released.Name = "TB_Movie_Released"
        Me.TB_Movie_Released.ReadOnly = True
        Me.TB_Movie_Released.Size = New System.Drawing.Size(75, 20)
        Me.TB_Movie_Released.TabIndex = 9
        Me.TB_Movie_Released.Text = "2005-12-25"
        Me.TB_Movie_Released.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Movie_Title
        '
        Me.TB_Movie_Title.BackColor = System.Drawing.Color.Azure
        Me.TB_Movie_Title.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Movie_Title.ForeColor = System.Drawing.Color.Black
        Me.TB_Movie_Title.Location = New System.Drawing.Point(115, 3)
        Me.TB_Movie_Title.Name = "TB_Movie_Title"
        Me.TB_Movie_Title.ReadOnly = True
        Me.TB_Movie_Title.Size = New System.Drawing.Size(340, 20)
        Me.TB_Movie_Title.TabIndex = 4
        Me.TB_Movie_Title.Text = "Transformers"
        Me.TB_Movie_Title.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Movie_Tagline
        '
        Me.TB_Movie_Tagline.BackColor = System.Drawing.Color.Transparent
        Me.TB_Movie_Tagline.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Movie_Tagline.Location = New System.Drawing.Point(114, 49)
        Me.TB_Movie_Tagline.Name = "TB_Movie_Tagline"
        Me.TB_Movie_Tagline.Size = New System.Drawing.Size(423, 49)
        Me.TB_Movie_Tagline.TabIndex = 93
        Me.TB_Movie_Tagline.Text = "tagline - the robots / tagline - the robots / tagline - the robots / tagline - th" & _
            "e robots / "
        '
        'TabPage_Cast
        '
        Me.TabPage_Cast.BackColor = System.Drawing.Color.Gainsboro
        Me.TabPage_Cast.Controls.Add(Me.PB_NOT_Screens)
        Me.TabPage_Cast.Controls.Add(Me.PB_NOT_Seasons)
        Me.TabPage_Cast.Controls.Add(Me.TabControl_Cast)
        Me.TabPage_Cast.Controls.Add(Me.PBAR_Cast)
        Me.TabPage_Cast.Controls.Add(Me.ListView_Cast)
        Me.TabPage_Cast.Controls.Add(Me.PB_Cast_Actor)
        Me.TabPage_Cast.ForeColor = System.Drawing.Color.Black
        Me.TabPage_Cast.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Cast.Name = "TabPage_Cast"
        Me.TabPage_Cast.Size = New System.Drawing.Size(542, 483)
        Me.TabPage_Cast.TabIndex = 1
        Me.TabPage_Cast.Text = "Cast"
        Me.TabPage_Cast.UseVisualStyleBackColor = True
        '
        'PB_NOT_Screens
        '
        Me.PB_NOT_Screens.BackColor = System.Drawing.Color.Transparent
        Me.PB_NOT_Screens.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_NOT_Screens.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_NOT_Screens.Image = CType(resources.GetObject("PB_NOT_Screens.Image"), System.Drawing.Image)
        Me.PB_NOT_Screens.Location = New System.Drawing.Point(197, 51)
        Me.PB_NOT_Screens.Name = "PB_NOT_Screens"
        Me.PB_NOT_Screens.Size = New System.Drawing.Size(202, 114)
        Me.PB_NOT_Screens.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_NOT_Screens.TabIndex = 75
        Me.PB_NOT_Screens.TabStop = False
        Me.PB_NOT_Screens.Visible = False
        '
        'PB_NOT_Seasons
        '
        Me.PB_NOT_Seasons.BackColor = System.Drawing.Color.Transparent
        Me.PB_NOT_Seasons.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_NOT_Seasons.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_NOT_Seasons.Image = CType(resources.GetObject("PB_NOT_Seasons.Image"), System.Drawing.Image)
        Me.PB_NOT_Seasons.Location = New System.Drawing.Point(122, 10)
        Me.PB_NOT_Seasons.Name = "PB_NOT_Seasons"
        Me.PB_NOT_Seasons.Size = New System.Drawing.Size(105, 158)
        Me.PB_NOT_Seasons.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_NOT_Seasons.TabIndex = 76
        Me.PB_NOT_Seasons.TabStop = False
        Me.PB_NOT_Seasons.Visible = False
        '
        'TabControl_Cast
        '
        Me.TabControl_Cast.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl_Cast.Controls.Add(Me.TabPage_Biography)
        Me.TabControl_Cast.Controls.Add(Me.TabPage_Filmography)
        Me.TabControl_Cast.Controls.Add(Me.TabPage_Images)
        Me.TabControl_Cast.Location = New System.Drawing.Point(3, 169)
        Me.TabControl_Cast.Name = "TabControl_Cast"
        Me.TabControl_Cast.SelectedIndex = 0
        Me.TabControl_Cast.Size = New System.Drawing.Size(536, 313)
        Me.TabControl_Cast.TabIndex = 80
        '
        'TabPage_Biography
        '
        Me.TabPage_Biography.Controls.Add(Me.WB_Biography)
        Me.TabPage_Biography.Controls.Add(Me.Label17)
        Me.TabPage_Biography.Controls.Add(Me.TB_Actor_Birthplace)
        Me.TabPage_Biography.Controls.Add(Me.Label16)
        Me.TabPage_Biography.Controls.Add(Me.TB_Actor_Birthday)
        Me.TabPage_Biography.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Biography.Name = "TabPage_Biography"
        Me.TabPage_Biography.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Biography.Size = New System.Drawing.Size(528, 287)
        Me.TabPage_Biography.TabIndex = 0
        Me.TabPage_Biography.Text = "Biography"
        Me.TabPage_Biography.UseVisualStyleBackColor = True
        '
        'WB_Biography
        '
        Me.WB_Biography.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WB_Biography.IsWebBrowserContextMenuEnabled = False
        Me.WB_Biography.Location = New System.Drawing.Point(5, 33)
        Me.WB_Biography.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WB_Biography.Name = "WB_Biography"
        Me.WB_Biography.Size = New System.Drawing.Size(517, 248)
        Me.WB_Biography.TabIndex = 81
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Gainsboro
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label17.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Image = CType(resources.GetObject("Label17.Image"), System.Drawing.Image)
        Me.Label17.Location = New System.Drawing.Point(164, 7)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(70, 20)
        Me.Label17.TabIndex = 39
        Me.Label17.Text = "Birthplace"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TB_Actor_Birthplace
        '
        Me.TB_Actor_Birthplace.BackColor = System.Drawing.Color.White
        Me.TB_Actor_Birthplace.ForeColor = System.Drawing.Color.Black
        Me.TB_Actor_Birthplace.Location = New System.Drawing.Point(239, 7)
        Me.TB_Actor_Birthplace.Name = "TB_Actor_Birthplace"
        Me.TB_Actor_Birthplace.ReadOnly = True
        Me.TB_Actor_Birthplace.Size = New System.Drawing.Size(283, 20)
        Me.TB_Actor_Birthplace.TabIndex = 38
        Me.TB_Actor_Birthplace.Text = "Oakridge, TN"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Gainsboro
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Image = CType(resources.GetObject("Label16.Image"), System.Drawing.Image)
        Me.Label16.Location = New System.Drawing.Point(5, 7)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(70, 20)
        Me.Label16.TabIndex = 37
        Me.Label16.Text = "Birthday"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TB_Actor_Birthday
        '
        Me.TB_Actor_Birthday.BackColor = System.Drawing.Color.White
        Me.TB_Actor_Birthday.ForeColor = System.Drawing.Color.Black
        Me.TB_Actor_Birthday.Location = New System.Drawing.Point(81, 7)
        Me.TB_Actor_Birthday.Name = "TB_Actor_Birthday"
        Me.TB_Actor_Birthday.ReadOnly = True
        Me.TB_Actor_Birthday.Size = New System.Drawing.Size(71, 20)
        Me.TB_Actor_Birthday.TabIndex = 36
        Me.TB_Actor_Birthday.Text = "1980-10-28"
        Me.TB_Actor_Birthday.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TabPage_Filmography
        '
        Me.TabPage_Filmography.Controls.Add(Me.ListView_Filmography)
        Me.TabPage_Filmography.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Filmography.Name = "TabPage_Filmography"
        Me.TabPage_Filmography.Size = New System.Drawing.Size(528, 287)
        Me.TabPage_Filmography.TabIndex = 2
        Me.TabPage_Filmography.Text = "Filmography"
        Me.TabPage_Filmography.UseVisualStyleBackColor = True
        '
        'ListView_Filmography
        '
        Me.ListView_Filmography.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView_Filmography.BackColor = System.Drawing.Color.White
        Me.ListView_Filmography.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6})
        Me.ListView_Filmography.ForeColor = System.Drawing.Color.Black
        Me.ListView_Filmography.FullRowSelect = True
        Me.ListView_Filmography.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem3, ListViewItem4})
        Me.ListView_Filmography.Location = New System.Drawing.Point(4, 3)
        Me.ListView_Filmography.MultiSelect = False
        Me.ListView_Filmography.Name = "ListView_Filmography"
        Me.ListView_Filmography.Size = New System.Drawing.Size(521, 281)
        Me.ListView_Filmography.Sorting = System.Windows.Forms.SortOrder.Descending
        Me.ListView_Filmography.TabIndex = 2
        Me.ListView_Filmography.UseCompatibleStateImageBehavior = False
        Me.ListView_Filmography.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Date"
        Me.ColumnHeader3.Width = 74
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Movie"
        Me.ColumnHeader4.Width = 188
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Character"
        Me.ColumnHeader5.Width = 147
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Role"
        Me.ColumnHeader6.Width = 80
        '
        'TabPage_Images
        '
        Me.TabPage_Images.Controls.Add(Me.PBAR_Images_12)
        Me.TabPage_Images.Controls.Add(Me.PB_Images_12)
        Me.TabPage_Images.Controls.Add(Me.PBAR_Images_06)
        Me.TabPage_Images.Controls.Add(Me.PB_Images_06)
        Me.TabPage_Images.Controls.Add(Me.PBAR_Images_11)
        Me.TabPage_Images.Controls.Add(Me.PB_Images_11)
        Me.TabPage_Images.Controls.Add(Me.PBAR_Images_05)
        Me.TabPage_Images.Controls.Add(Me.PB_Images_05)
        Me.TabPage_Images.Controls.Add(Me.PBAR_Images_10)
        Me.TabPage_Images.Controls.Add(Me.PB_Images_10)
        Me.TabPage_Images.Controls.Add(Me.PBAR_Images_04)
        Me.TabPage_Images.Controls.Add(Me.PB_Images_04)
        Me.TabPage_Images.Controls.Add(Me.PBAR_Images_09)
        Me.TabPage_Images.Controls.Add(Me.PB_Images_09)
        Me.TabPage_Images.Controls.Add(Me.PBAR_Images_03)
        Me.TabPage_Images.Controls.Add(Me.PB_Images_03)
        Me.TabPage_Images.Controls.Add(Me.PBAR_Images_08)
        Me.TabPage_Images.Controls.Add(Me.PB_Images_08)
        Me.TabPage_Images.Controls.Add(Me.PBAR_Images_02)
        Me.TabPage_Images.Controls.Add(Me.PB_Images_02)
        Me.TabPage_Images.Controls.Add(Me.PBAR_Images_07)
        Me.TabPage_Images.Controls.Add(Me.PB_Images_07)
        Me.TabPage_Images.Controls.Add(Me.Label_Images_Page)
        Me.TabPage_Images.Controls.Add(Me.Label_Images_Next)
        Me.TabPage_Images.Controls.Add(Me.PB_Images_Next)
        Me.TabPage_Images.Controls.Add(Me.Label_Images_Prev)
        Me.TabPage_Images.Controls.Add(Me.PB_Images_Prev)
        Me.TabPage_Images.Controls.Add(Me.PBAR_Images_01)
        Me.TabPage_Images.Controls.Add(Me.PB_Images_01)
        Me.TabPage_Images.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Images.Name = "TabPage_Images"
        Me.TabPage_Images.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Images.Size = New System.Drawing.Size(528, 287)
        Me.TabPage_Images.TabIndex = 1
        Me.TabPage_Images.Text = "Images"
        Me.TabPage_Images.UseVisualStyleBackColor = True
        '
        'PBAR_Images_12
        '
        Me.PBAR_Images_12.BackColor = System.Drawing.Color.White
        Me.PBAR_Images_12.Location = New System.Drawing.Point(439, 227)
        Me.PBAR_Images_12.Name = "PBAR_Images_12"
        Me.PBAR_Images_12.Size = New System.Drawing.Size(71, 10)
        Me.PBAR_Images_12.TabIndex = 111
        Me.PBAR_Images_12.Value = 51
        Me.PBAR_Images_12.Visible = False
        '
        'PB_Images_12
        '
        Me.PB_Images_12.BackColor = System.Drawing.Color.Transparent
        Me.PB_Images_12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_Images_12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Images_12.Location = New System.Drawing.Point(437, 124)
        Me.PB_Images_12.Name = "PB_Images_12"
        Me.PB_Images_12.Size = New System.Drawing.Size(75, 115)
        Me.PB_Images_12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Images_12.TabIndex = 110
        Me.PB_Images_12.TabStop = False
        Me.PB_Images_12.Tag = ""
        '
        'PBAR_Images_06
        '
        Me.PBAR_Images_06.BackColor = System.Drawing.Color.White
        Me.PBAR_Images_06.Location = New System.Drawing.Point(439, 108)
        Me.PBAR_Images_06.Name = "PBAR_Images_06"
        Me.PBAR_Images_06.Size = New System.Drawing.Size(71, 10)
        Me.PBAR_Images_06.TabIndex = 109
        Me.PBAR_Images_06.Value = 51
        Me.PBAR_Images_06.Visible = False
        '
        'PB_Images_06
        '
        Me.PB_Images_06.BackColor = System.Drawing.Color.Transparent
        Me.PB_Images_06.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_Images_06.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Images_06.Location = New System.Drawing.Point(437, 5)
        Me.PB_Images_06.Name = "PB_Images_06"
        Me.PB_Images_06.Size = New System.Drawing.Size(75, 115)
        Me.PB_Images_06.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Images_06.TabIndex = 108
        Me.PB_Images_06.TabStop = False
        Me.PB_Images_06.Tag = ""
        '
        'PBAR_Images_11
        '
        Me.PBAR_Images_11.BackColor = System.Drawing.Color.White
        Me.PBAR_Images_11.Location = New System.Drawing.Point(351, 227)
        Me.PBAR_Images_11.Name = "PBAR_Images_11"
        Me.PBAR_Images_11.Size = New System.Drawing.Size(71, 10)
        Me.PBAR_Images_11.TabIndex = 107
        Me.PBAR_Images_11.Value = 51
        Me.PBAR_Images_11.Visible = False
        '
        'PB_Images_11
        '
        Me.PB_Images_11.BackColor = System.Drawing.Color.Transparent
        Me.PB_Images_11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_Images_11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Images_11.Location = New System.Drawing.Point(349, 124)
        Me.PB_Images_11.Name = "PB_Images_11"
        Me.PB_Images_11.Size = New System.Drawing.Size(75, 115)
        Me.PB_Images_11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Images_11.TabIndex = 106
        Me.PB_Images_11.TabStop = False
        Me.PB_Images_11.Tag = ""
        '
        'PBAR_Images_05
        '
        Me.PBAR_Images_05.BackColor = System.Drawing.Color.White
        Me.PBAR_Images_05.Location = New System.Drawing.Point(351, 108)
        Me.PBAR_Images_05.Name = "PBAR_Images_05"
        Me.PBAR_Images_05.Size = New System.Drawing.Size(71, 10)
        Me.PBAR_Images_05.TabIndex = 105
        Me.PBAR_Images_05.Value = 51
        Me.PBAR_Images_05.Visible = False
        '
        'PB_Images_05
        '
        Me.PB_Images_05.BackColor = System.Drawing.Color.Transparent
        Me.PB_Images_05.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_Images_05.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Images_05.Location = New System.Drawing.Point(349, 5)
        Me.PB_Images_05.Name = "PB_Images_05"
        Me.PB_Images_05.Size = New System.Drawing.Size(75, 115)
        Me.PB_Images_05.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Images_05.TabIndex = 104
        Me.PB_Images_05.TabStop = False
        Me.PB_Images_05.Tag = ""
        '
        'PBAR_Images_10
        '
        Me.PBAR_Images_10.BackColor = System.Drawing.Color.White
        Me.PBAR_Images_10.Location = New System.Drawing.Point(264, 227)
        Me.PBAR_Images_10.Name = "PBAR_Images_10"
        Me.PBAR_Images_10.Size = New System.Drawing.Size(71, 10)
        Me.PBAR_Images_10.TabIndex = 103
        Me.PBAR_Images_10.Value = 51
        Me.PBAR_Images_10.Visible = False
        '
        'PB_Images_10
        '
        Me.PB_Images_10.BackColor = System.Drawing.Color.Transparent
        Me.PB_Images_10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_Images_10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Images_10.Location = New System.Drawing.Point(262, 124)
        Me.PB_Images_10.Name = "PB_Images_10"
        Me.PB_Images_10.Size = New System.Drawing.Size(75, 115)
        Me.PB_Images_10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Images_10.TabIndex = 102
        Me.PB_Images_10.TabStop = False
        Me.PB_Images_10.Tag = ""
        '
        'PBAR_Images_04
        '
        Me.PBAR_Images_04.BackColor = System.Drawing.Color.White
        Me.PBAR_Images_04.Location = New System.Drawing.Point(264, 108)
        Me.PBAR_Images_04.Name = "PBAR_Images_04"
        Me.PBAR_Images_04.Size = New System.Drawing.Size(71, 10)
        Me.PBAR_Images_04.TabIndex = 101
        Me.PBAR_Images_04.Value = 51
        Me.PBAR_Images_04.Visible = False
        '
        'PB_Images_04
        '
        Me.PB_Images_04.BackColor = System.Drawing.Color.Transparent
        Me.PB_Images_04.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_Images_04.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Images_04.Location = New System.Drawing.Point(262, 5)
        Me.PB_Images_04.Name = "PB_Images_04"
        Me.PB_Images_04.Size = New System.Drawing.Size(75, 115)
        Me.PB_Images_04.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Images_04.TabIndex = 100
        Me.PB_Images_04.TabStop = False
        Me.PB_Images_04.Tag = ""
        '
        'PBAR_Images_09
        '
        Me.PBAR_Images_09.BackColor = System.Drawing.Color.White
        Me.PBAR_Images_09.Location = New System.Drawing.Point(179, 227)
        Me.PBAR_Images_09.Name = "PBAR_Images_09"
        Me.PBAR_Images_09.Size = New System.Drawing.Size(71, 10)
        Me.PBAR_Images_09.TabIndex = 99
        Me.PBAR_Images_09.Value = 51
        Me.PBAR_Images_09.Visible = False
        '
        'PB_Images_09
        '
        Me.PB_Images_09.BackColor = System.Drawing.Color.Transparent
        Me.PB_Images_09.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_Images_09.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Images_09.Location = New System.Drawing.Point(177, 124)
        Me.PB_Images_09.Name = "PB_Images_09"
        Me.PB_Images_09.Size = New System.Drawing.Size(75, 115)
        Me.PB_Images_09.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Images_09.TabIndex = 98
        Me.PB_Images_09.TabStop = False
        Me.PB_Images_09.Tag = ""
        '
        'PBAR_Images_03
        '
        Me.PBAR_Images_03.BackColor = System.Drawing.Color.White
        Me.PBAR_Images_03.Location = New System.Drawing.Point(179, 108)
        Me.PBAR_Images_03.Name = "PBAR_Images_03"
        Me.PBAR_Images_03.Size = New System.Drawing.Size(71, 10)
        Me.PBAR_Images_03.TabIndex = 97
        Me.PBAR_Images_03.Value = 51
        Me.PBAR_Images_03.Visible = False
        '
        'PB_Images_03
        '
        Me.PB_Images_03.BackColor = System.Drawing.Color.Transparent
        Me.PB_Images_03.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_Images_03.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Images_03.Location = New System.Drawing.Point(177, 5)
        Me.PB_Images_03.Name = "PB_Images_03"
        Me.PB_Images_03.Size = New System.Drawing.Size(75, 115)
        Me.PB_Images_03.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Images_03.TabIndex = 96
        Me.PB_Images_03.TabStop = False
        Me.PB_Images_03.Tag = ""
        '
        'PBAR_Images_08
        '
        Me.PBAR_Images_08.BackColor = System.Drawing.Color.White
        Me.PBAR_Images_08.Location = New System.Drawing.Point(94, 227)
        Me.PBAR_Images_08.Name = "PBAR_Images_08"
        Me.PBAR_Images_08.Size = New System.Drawing.Size(71, 10)
        Me.PBAR_Images_08.TabIndex = 95
        Me.PBAR_Images_08.Value = 51
        Me.PBAR_Images_08.Visible = False
        '
        'PB_Images_08
        '
        Me.PB_Images_08.BackColor = System.Drawing.Color.Transparent
        Me.PB_Images_08.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_Images_08.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Images_08.Location = New System.Drawing.Point(92, 124)
        Me.PB_Images_08.Name = "PB_Images_08"
        Me.PB_Images_08.Size = New System.Drawing.Size(75, 115)
        Me.PB_Images_08.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Images_08.TabIndex = 94
        Me.PB_Images_08.TabStop = False
        Me.PB_Images_08.Tag = ""
        '
        'PBAR_Images_02
        '
        Me.PBAR_Images_02.BackColor = System.Drawing.Color.White
        Me.PBAR_Images_02.Location = New System.Drawing.Point(94, 108)
        Me.PBAR_Images_02.Name = "PBAR_Images_02"
        Me.PBAR_Images_02.Size = New System.Drawing.Size(71, 10)
        Me.PBAR_Images_02.TabIndex = 93
        Me.PBAR_Images_02.Value = 51
        Me.PBAR_Images_02.Visible = False
        '
        'PB_Images_02
        '
        Me.PB_Images_02.BackColor = System.Drawing.Color.Transparent
        Me.PB_Images_02.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_Images_02.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Images_02.Location = New System.Drawing.Point(92, 5)
        Me.PB_Images_02.Name = "PB_Images_02"
        Me.PB_Images_02.Size = New System.Drawing.Size(75, 115)
        Me.PB_Images_02.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Images_02.TabIndex = 92
        Me.PB_Images_02.TabStop = False
        Me.PB_Images_02.Tag = ""
        '
        'PBAR_Images_07
        '
        Me.PBAR_Images_07.BackColor = System.Drawing.Color.White
        Me.PBAR_Images_07.Location = New System.Drawing.Point(9, 227)
        Me.PBAR_Images_07.Name = "PBAR_Images_07"
        Me.PBAR_Images_07.Size = New System.Drawing.Size(71, 10)
        Me.PBAR_Images_07.TabIndex = 91
        Me.PBAR_Images_07.Value = 51
        Me.PBAR_Images_07.Visible = False
        '
        'PB_Images_07
        '
        Me.PB_Images_07.BackColor = System.Drawing.Color.Transparent
        Me.PB_Images_07.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_Images_07.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Images_07.Location = New System.Drawing.Point(7, 124)
        Me.PB_Images_07.Name = "PB_Images_07"
        Me.PB_Images_07.Size = New System.Drawing.Size(75, 115)
        Me.PB_Images_07.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Images_07.TabIndex = 90
        Me.PB_Images_07.TabStop = False
        Me.PB_Images_07.Tag = ""
        '
        'Label_Images_Page
        '
        Me.Label_Images_Page.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Images_Page.BackColor = System.Drawing.Color.Transparent
        Me.Label_Images_Page.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_Images_Page.ForeColor = System.Drawing.Color.Black
        Me.Label_Images_Page.Location = New System.Drawing.Point(218, 262)
        Me.Label_Images_Page.Name = "Label_Images_Page"
        Me.Label_Images_Page.Size = New System.Drawing.Size(95, 14)
        Me.Label_Images_Page.TabIndex = 89
        Me.Label_Images_Page.Text = "Page 1/1"
        Me.Label_Images_Page.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label_Images_Next
        '
        Me.Label_Images_Next.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Images_Next.AutoSize = True
        Me.Label_Images_Next.BackColor = System.Drawing.Color.Transparent
        Me.Label_Images_Next.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_Images_Next.ForeColor = System.Drawing.Color.Black
        Me.Label_Images_Next.Location = New System.Drawing.Point(409, 260)
        Me.Label_Images_Next.Name = "Label_Images_Next"
        Me.Label_Images_Next.Size = New System.Drawing.Size(56, 13)
        Me.Label_Images_Next.TabIndex = 88
        Me.Label_Images_Next.Text = "Next page"
        '
        'PB_Images_Next
        '
        Me.PB_Images_Next.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB_Images_Next.BackColor = System.Drawing.Color.Transparent
        Me.PB_Images_Next.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Images_Next.Image = CType(resources.GetObject("PB_Images_Next.Image"), System.Drawing.Image)
        Me.PB_Images_Next.Location = New System.Drawing.Point(471, 250)
        Me.PB_Images_Next.Name = "PB_Images_Next"
        Me.PB_Images_Next.Size = New System.Drawing.Size(32, 32)
        Me.PB_Images_Next.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PB_Images_Next.TabIndex = 87
        Me.PB_Images_Next.TabStop = False
        '
        'Label_Images_Prev
        '
        Me.Label_Images_Prev.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Images_Prev.AutoSize = True
        Me.Label_Images_Prev.BackColor = System.Drawing.Color.Transparent
        Me.Label_Images_Prev.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_Images_Prev.ForeColor = System.Drawing.Color.Black
        Me.Label_Images_Prev.Location = New System.Drawing.Point(52, 260)
        Me.Label_Images_Prev.Name = "Label_Images_Prev"
        Me.Label_Images_Prev.Size = New System.Drawing.Size(75, 13)
        Me.Label_Images_Prev.TabIndex = 86
        Me.Label_Images_Prev.Text = "Previous page"
        '
        'PB_Images_Prev
        '
        Me.PB_Images_Prev.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB_Images_Prev.BackColor = System.Drawing.Color.Transparent
        Me.PB_Images_Prev.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Images_Prev.Image = CType(resources.GetObject("PB_Images_Prev.Image"), System.Drawing.Image)
        Me.PB_Images_Prev.Location = New System.Drawing.Point(14, 250)
        Me.PB_Images_Prev.Name = "PB_Images_Prev"
        Me.PB_Images_Prev.Size = New System.Drawing.Size(32, 32)
        Me.PB_Images_Prev.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PB_Images_Prev.TabIndex = 85
        Me.PB_Images_Prev.TabStop = False
        '
        'PBAR_Images_01
        '
        Me.PBAR_Images_01.BackColor = System.Drawing.Color.White
        Me.PBAR_Images_01.Location = New System.Drawing.Point(9, 108)
        Me.PBAR_Images_01.Name = "PBAR_Images_01"
        Me.PBAR_Images_01.Size = New System.Drawing.Size(71, 10)
        Me.PBAR_Images_01.TabIndex = 83
        Me.PBAR_Images_01.Value = 51
        Me.PBAR_Images_01.Visible = False
        '
        'PB_Images_01
        '
        Me.PB_Images_01.BackColor = System.Drawing.Color.Transparent
        Me.PB_Images_01.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_Images_01.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Images_01.Location = New System.Drawing.Point(7, 5)
        Me.PB_Images_01.Name = "PB_Images_01"
        Me.PB_Images_01.Size = New System.Drawing.Size(75, 115)
        Me.PB_Images_01.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Images_01.TabIndex = 82
        Me.PB_Images_01.TabStop = False
        Me.PB_Images_01.Tag = ""
        '
        'PBAR_Cast
        '
        Me.PBAR_Cast.BackColor = System.Drawing.Color.White
        Me.PBAR_Cast.Location = New System.Drawing.Point(433, 150)
        Me.PBAR_Cast.Name = "PBAR_Cast"
        Me.PBAR_Cast.Size = New System.Drawing.Size(103, 10)
        Me.PBAR_Cast.TabIndex = 79
        Me.PBAR_Cast.Value = 51
        Me.PBAR_Cast.Visible = False
        '
        'PB_Cast_Actor
        '
        Me.PB_Cast_Actor.BackColor = System.Drawing.Color.Transparent
        Me.PB_Cast_Actor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_Cast_Actor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Cast_Actor.Location = New System.Drawing.Point(431, 3)
        Me.PB_Cast_Actor.Name = "PB_Cast_Actor"
        Me.PB_Cast_Actor.Size = New System.Drawing.Size(107, 160)
        Me.PB_Cast_Actor.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Cast_Actor.TabIndex = 8
        Me.PB_Cast_Actor.TabStop = False
        Me.PB_Cast_Actor.Tag = ""
        '
        'TabPage_Posters
        '
        Me.TabPage_Posters.BackColor = System.Drawing.Color.Gainsboro
        Me.TabPage_Posters.Controls.Add(Me.Label_Posters_Page)
        Me.TabPage_Posters.Controls.Add(Me.PBAR_Posters_6)
        Me.TabPage_Posters.Controls.Add(Me.PBAR_Posters_5)
        Me.TabPage_Posters.Controls.Add(Me.PBAR_Posters_4)
        Me.TabPage_Posters.Controls.Add(Me.PBAR_Posters_3)
        Me.TabPage_Posters.Controls.Add(Me.PBAR_Posters_2)
        Me.TabPage_Posters.Controls.Add(Me.PBAR_Posters_1)
        Me.TabPage_Posters.Controls.Add(Me.PB_DWL_Screens)
        Me.TabPage_Posters.Controls.Add(Me.PB_DWL_Posters)
        Me.TabPage_Posters.Controls.Add(Me.Label_Posters_Next)
        Me.TabPage_Posters.Controls.Add(Me.PB_Posters_Next)
        Me.TabPage_Posters.Controls.Add(Me.Label_Posters_Prev)
        Me.TabPage_Posters.Controls.Add(Me.PB_Posters_Prev)
        Me.TabPage_Posters.Controls.Add(Me.PB_Posters_5)
        Me.TabPage_Posters.Controls.Add(Me.PB_Posters_3)
        Me.TabPage_Posters.Controls.Add(Me.PB_Posters_2)
        Me.TabPage_Posters.Controls.Add(Me.PB_Posters_4)
        Me.TabPage_Posters.Controls.Add(Me.PB_Posters_1)
        Me.TabPage_Posters.Controls.Add(Me.PB_Blank_Actor)
        Me.TabPage_Posters.Controls.Add(Me.PB_Posters_6)
        Me.TabPage_Posters.ForeColor = System.Drawing.Color.Black
        Me.TabPage_Posters.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Posters.Name = "TabPage_Posters"
        Me.TabPage_Posters.Size = New System.Drawing.Size(542, 483)
        Me.TabPage_Posters.TabIndex = 2
        Me.TabPage_Posters.Text = "Posters"
        Me.TabPage_Posters.UseVisualStyleBackColor = True
        '
        'Label_Posters_Page
        '
        Me.Label_Posters_Page.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Posters_Page.BackColor = System.Drawing.Color.Transparent
        Me.Label_Posters_Page.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_Posters_Page.ForeColor = System.Drawing.Color.Black
        Me.Label_Posters_Page.Location = New System.Drawing.Point(229, 459)
        Me.Label_Posters_Page.Name = "Label_Posters_Page"
        Me.Label_Posters_Page.Size = New System.Drawing.Size(86, 14)
        Me.Label_Posters_Page.TabIndex = 71
        Me.Label_Posters_Page.Text = "Page 1/1"
        Me.Label_Posters_Page.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PBAR_Posters_6
        '
        Me.PBAR_Posters_6.BackColor = System.Drawing.Color.White
        Me.PBAR_Posters_6.Location = New System.Drawing.Point(373, 421)
        Me.PBAR_Posters_6.Name = "PBAR_Posters_6"
        Me.PBAR_Posters_6.Size = New System.Drawing.Size(136, 10)
        Me.PBAR_Posters_6.TabIndex = 83
        Me.PBAR_Posters_6.Value = 51
        Me.PBAR_Posters_6.Visible = False
        '
        'PBAR_Posters_5
        '
        Me.PBAR_Posters_5.BackColor = System.Drawing.Color.White
        Me.PBAR_Posters_5.Location = New System.Drawing.Point(200, 421)
        Me.PBAR_Posters_5.Name = "PBAR_Posters_5"
        Me.PBAR_Posters_5.Size = New System.Drawing.Size(136, 10)
        Me.PBAR_Posters_5.TabIndex = 82
        Me.PBAR_Posters_5.Value = 51
        Me.PBAR_Posters_5.Visible = False
        '
        'PBAR_Posters_4
        '
        Me.PBAR_Posters_4.BackColor = System.Drawing.Color.White
        Me.PBAR_Posters_4.Location = New System.Drawing.Point(27, 421)
        Me.PBAR_Posters_4.Name = "PBAR_Posters_4"
        Me.PBAR_Posters_4.Size = New System.Drawing.Size(136, 10)
        Me.PBAR_Posters_4.TabIndex = 81
        Me.PBAR_Posters_4.Value = 51
        Me.PBAR_Posters_4.Visible = False
        '
        'PBAR_Posters_3
        '
        Me.PBAR_Posters_3.BackColor = System.Drawing.Color.White
        Me.PBAR_Posters_3.Location = New System.Drawing.Point(373, 204)
        Me.PBAR_Posters_3.Name = "PBAR_Posters_3"
        Me.PBAR_Posters_3.Size = New System.Drawing.Size(136, 10)
        Me.PBAR_Posters_3.TabIndex = 80
        Me.PBAR_Posters_3.Value = 51
        Me.PBAR_Posters_3.Visible = False
        '
        'PBAR_Posters_2
        '
        Me.PBAR_Posters_2.BackColor = System.Drawing.Color.White
        Me.PBAR_Posters_2.Location = New System.Drawing.Point(200, 204)
        Me.PBAR_Posters_2.Name = "PBAR_Posters_2"
        Me.PBAR_Posters_2.Size = New System.Drawing.Size(136, 10)
        Me.PBAR_Posters_2.TabIndex = 79
        Me.PBAR_Posters_2.Value = 51
        Me.PBAR_Posters_2.Visible = False
        '
        'PBAR_Posters_1
        '
        Me.PBAR_Posters_1.BackColor = System.Drawing.Color.White
        Me.PBAR_Posters_1.Location = New System.Drawing.Point(27, 204)
        Me.PBAR_Posters_1.Name = "PBAR_Posters_1"
        Me.PBAR_Posters_1.Size = New System.Drawing.Size(136, 10)
        Me.PBAR_Posters_1.TabIndex = 78
        Me.PBAR_Posters_1.Value = 51
        Me.PBAR_Posters_1.Visible = False
        '
        'PB_DWL_Screens
        '
        Me.PB_DWL_Screens.BackColor = System.Drawing.Color.Transparent
        Me.PB_DWL_Screens.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_DWL_Screens.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_DWL_Screens.Image = CType(resources.GetObject("PB_DWL_Screens.Image"), System.Drawing.Image)
        Me.PB_DWL_Screens.Location = New System.Drawing.Point(117, 71)
        Me.PB_DWL_Screens.Name = "PB_DWL_Screens"
        Me.PB_DWL_Screens.Size = New System.Drawing.Size(202, 114)
        Me.PB_DWL_Screens.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_DWL_Screens.TabIndex = 74
        Me.PB_DWL_Screens.TabStop = False
        Me.PB_DWL_Screens.Visible = False
        '
        'PB_DWL_Posters
        '
        Me.PB_DWL_Posters.BackColor = System.Drawing.Color.Transparent
        Me.PB_DWL_Posters.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_DWL_Posters.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_DWL_Posters.Image = CType(resources.GetObject("PB_DWL_Posters.Image"), System.Drawing.Image)
        Me.PB_DWL_Posters.Location = New System.Drawing.Point(256, 120)
        Me.PB_DWL_Posters.Name = "PB_DWL_Posters"
        Me.PB_DWL_Posters.Size = New System.Drawing.Size(140, 210)
        Me.PB_DWL_Posters.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_DWL_Posters.TabIndex = 72
        Me.PB_DWL_Posters.TabStop = False
        Me.PB_DWL_Posters.Tag = ""
        Me.PB_DWL_Posters.Visible = False
        '
        'Label_Posters_Next
        '
        Me.Label_Posters_Next.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Posters_Next.AutoSize = True
        Me.Label_Posters_Next.BackColor = System.Drawing.Color.Transparent
        Me.Label_Posters_Next.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_Posters_Next.ForeColor = System.Drawing.Color.Black
        Me.Label_Posters_Next.Location = New System.Drawing.Point(420, 457)
        Me.Label_Posters_Next.Name = "Label_Posters_Next"
        Me.Label_Posters_Next.Size = New System.Drawing.Size(56, 13)
        Me.Label_Posters_Next.TabIndex = 70
        Me.Label_Posters_Next.Text = "Next page"
        '
        'PB_Posters_Next
        '
        Me.PB_Posters_Next.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB_Posters_Next.BackColor = System.Drawing.Color.Transparent
        Me.PB_Posters_Next.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Posters_Next.Image = CType(resources.GetObject("PB_Posters_Next.Image"), System.Drawing.Image)
        Me.PB_Posters_Next.Location = New System.Drawing.Point(482, 447)
        Me.PB_Posters_Next.Name = "PB_Posters_Next"
        Me.PB_Posters_Next.Size = New System.Drawing.Size(32, 32)
        Me.PB_Posters_Next.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PB_Posters_Next.TabIndex = 69
        Me.PB_Posters_Next.TabStop = False
        '
        'Label_Posters_Prev
        '
        Me.Label_Posters_Prev.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Posters_Prev.AutoSize = True
        Me.Label_Posters_Prev.BackColor = System.Drawing.Color.Transparent
        Me.Label_Posters_Prev.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_Posters_Prev.ForeColor = System.Drawing.Color.Black
        Me.Label_Posters_Prev.Location = New System.Drawing.Point(63, 457)
        Me.Label_Posters_Prev.Name = "Label_Posters_Prev"
        Me.Label_Posters_Prev.Size = New System.Drawing.Size(75, 13)
        Me.Label_Posters_Prev.TabIndex = 68
        Me.Label_Posters_Prev.Text = "Previous page"
        '
        'PB_Posters_Prev
        '
        Me.PB_Posters_Prev.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB_Posters_Prev.BackColor = System.Drawing.Color.Transparent
        Me.PB_Posters_Prev.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Posters_Prev.Image = CType(resources.GetObject("PB_Posters_Prev.Image"), System.Drawing.Image)
        Me.PB_Posters_Prev.Location = New System.Drawing.Point(25, 447)
        Me.PB_Posters_Prev.Name = "PB_Posters_Prev"
        Me.PB_Posters_Prev.Size = New System.Drawing.Size(32, 32)
        Me.PB_Posters_Prev.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PB_Posters_Prev.TabIndex = 50
        Me.PB_Posters_Prev.TabStop = False
        '
        'PB_Posters_5
        '
        Me.PB_Posters_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_Posters_5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Posters_5.Location = New System.Drawing.Point(198, 223)
        Me.PB_Posters_5.Name = "PB_Posters_5"
        Me.PB_Posters_5.Size = New System.Drawing.Size(140, 210)
        Me.PB_Posters_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Posters_5.TabIndex = 15
        Me.PB_Posters_5.TabStop = False
        Me.PB_Posters_5.Tag = ""
        '
        'PB_Posters_3
        '
        Me.PB_Posters_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_Posters_3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Posters_3.Location = New System.Drawing.Point(371, 6)
        Me.PB_Posters_3.Name = "PB_Posters_3"
        Me.PB_Posters_3.Size = New System.Drawing.Size(140, 210)
        Me.PB_Posters_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Posters_3.TabIndex = 13
        Me.PB_Posters_3.TabStop = False
        Me.PB_Posters_3.Tag = ""
        '
        'PB_Posters_2
        '
        Me.PB_Posters_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_Posters_2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Posters_2.Location = New System.Drawing.Point(198, 6)
        Me.PB_Posters_2.Name = "PB_Posters_2"
        Me.PB_Posters_2.Size = New System.Drawing.Size(140, 210)
        Me.PB_Posters_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Posters_2.TabIndex = 12
        Me.PB_Posters_2.TabStop = False
        Me.PB_Posters_2.Tag = ""
        '
        'PB_Posters_4
        '
        Me.PB_Posters_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_Posters_4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Posters_4.Location = New System.Drawing.Point(25, 223)
        Me.PB_Posters_4.Name = "PB_Posters_4"
        Me.PB_Posters_4.Size = New System.Drawing.Size(140, 210)
        Me.PB_Posters_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Posters_4.TabIndex = 11
        Me.PB_Posters_4.TabStop = False
        Me.PB_Posters_4.Tag = ""
        '
        'PB_Posters_1
        '
        Me.PB_Posters_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_Posters_1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Posters_1.Location = New System.Drawing.Point(25, 6)
        Me.PB_Posters_1.Name = "PB_Posters_1"
        Me.PB_Posters_1.Size = New System.Drawing.Size(140, 210)
        Me.PB_Posters_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Posters_1.TabIndex = 10
        Me.PB_Posters_1.TabStop = False
        Me.PB_Posters_1.Tag = ""
        '
        'PB_Blank_Actor
        '
        Me.PB_Blank_Actor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_Blank_Actor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Blank_Actor.Image = CType(resources.GetObject("PB_Blank_Actor.Image"), System.Drawing.Image)
        Me.PB_Blank_Actor.Location = New System.Drawing.Point(402, 186)
        Me.PB_Blank_Actor.Name = "PB_Blank_Actor"
        Me.PB_Blank_Actor.Size = New System.Drawing.Size(137, 205)
        Me.PB_Blank_Actor.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Blank_Actor.TabIndex = 9
        Me.PB_Blank_Actor.TabStop = False
        Me.PB_Blank_Actor.Tag = ""
        '
        'PB_Posters_6
        '
        Me.PB_Posters_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_Posters_6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Posters_6.Location = New System.Drawing.Point(371, 223)
        Me.PB_Posters_6.Name = "PB_Posters_6"
        Me.PB_Posters_6.Size = New System.Drawing.Size(140, 210)
        Me.PB_Posters_6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Posters_6.TabIndex = 16
        Me.PB_Posters_6.TabStop = False
        Me.PB_Posters_6.Tag = ""
        '
        'TabPage_Fanart
        '
        Me.TabPage_Fanart.BackColor = System.Drawing.Color.Gainsboro
        Me.TabPage_Fanart.Controls.Add(Me.PB_Fanart_Next)
        Me.TabPage_Fanart.Controls.Add(Me.Label_Fanart_Page)
        Me.TabPage_Fanart.Controls.Add(Me.PB_Fanart_Prev)
        Me.TabPage_Fanart.Controls.Add(Me.PBAR_Fanart_6)
        Me.TabPage_Fanart.Controls.Add(Me.PBAR_Fanart_5)
        Me.TabPage_Fanart.Controls.Add(Me.PBAR_Fanart_4)
        Me.TabPage_Fanart.Controls.Add(Me.PBAR_Fanart_3)
        Me.TabPage_Fanart.Controls.Add(Me.PBAR_Fanart_2)
        Me.TabPage_Fanart.Controls.Add(Me.PBAR_Fanart_1)
        Me.TabPage_Fanart.Controls.Add(Me.PB_DWL_Fanart)
        Me.TabPage_Fanart.Controls.Add(Me.Label_Fanart_Next)
        Me.TabPage_Fanart.Controls.Add(Me.Label_Fanart_Prev)
        Me.TabPage_Fanart.Controls.Add(Me.PB_Fanart_6)
        Me.TabPage_Fanart.Controls.Add(Me.PB_Fanart_5)
        Me.TabPage_Fanart.Controls.Add(Me.PB_Fanart_4)
        Me.TabPage_Fanart.Controls.Add(Me.PB_Fanart_3)
        Me.TabPage_Fanart.Controls.Add(Me.PB_Fanart_2)
        Me.TabPage_Fanart.Controls.Add(Me.PB_Fanart_1)
        Me.TabPage_Fanart.ForeColor = System.Drawing.Color.Black
        Me.TabPage_Fanart.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Fanart.Name = "TabPage_Fanart"
        Me.TabPage_Fanart.Size = New System.Drawing.Size(542, 483)
        Me.TabPage_Fanart.TabIndex = 3
        Me.TabPage_Fanart.Text = "Backdrops"
        Me.TabPage_Fanart.UseVisualStyleBackColor = True
        '
        'PB_Fanart_Next
        '
        Me.PB_Fanart_Next.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB_Fanart_Next.BackColor = System.Drawing.Color.Transparent
        Me.PB_Fanart_Next.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Fanart_Next.Image = CType(resources.GetObject("PB_Fanart_Next.Image"), System.Drawing.Image)
        Me.PB_Fanart_Next.Location = New System.Drawing.Point(498, 447)
        Me.PB_Fanart_Next.Name = "PB_Fanart_Next"
        Me.PB_Fanart_Next.Size = New System.Drawing.Size(32, 32)
        Me.PB_Fanart_Next.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PB_Fanart_Next.TabIndex = 74
        Me.PB_Fanart_Next.TabStop = False
        '
        'Label_Fanart_Page
        '
        Me.Label_Fanart_Page.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Fanart_Page.BackColor = System.Drawing.Color.Transparent
        Me.Label_Fanart_Page.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_Fanart_Page.ForeColor = System.Drawing.Color.Black
        Me.Label_Fanart_Page.Location = New System.Drawing.Point(229, 459)
        Me.Label_Fanart_Page.Name = "Label_Fanart_Page"
        Me.Label_Fanart_Page.Size = New System.Drawing.Size(86, 14)
        Me.Label_Fanart_Page.TabIndex = 76
        Me.Label_Fanart_Page.Text = "Page 1/1"
        Me.Label_Fanart_Page.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PB_Fanart_Prev
        '
        Me.PB_Fanart_Prev.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB_Fanart_Prev.BackColor = System.Drawing.Color.Transparent
        Me.PB_Fanart_Prev.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Fanart_Prev.Image = CType(resources.GetObject("PB_Fanart_Prev.Image"), System.Drawing.Image)
        Me.PB_Fanart_Prev.Location = New System.Drawing.Point(13, 447)
        Me.PB_Fanart_Prev.Name = "PB_Fanart_Prev"
        Me.PB_Fanart_Prev.Size = New System.Drawing.Size(32, 32)
        Me.PB_Fanart_Prev.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PB_Fanart_Prev.TabIndex = 72
        Me.PB_Fanart_Prev.TabStop = False
        '
        'PBAR_Fanart_6
        '
        Me.PBAR_Fanart_6.BackColor = System.Drawing.Color.White
        Me.PBAR_Fanart_6.Location = New System.Drawing.Point(281, 428)
        Me.PBAR_Fanart_6.Name = "PBAR_Fanart_6"
        Me.PBAR_Fanart_6.Size = New System.Drawing.Size(248, 10)
        Me.PBAR_Fanart_6.TabIndex = 82
        Me.PBAR_Fanart_6.Value = 51
        Me.PBAR_Fanart_6.Visible = False
        '
        'PBAR_Fanart_5
        '
        Me.PBAR_Fanart_5.BackColor = System.Drawing.Color.White
        Me.PBAR_Fanart_5.Location = New System.Drawing.Point(14, 428)
        Me.PBAR_Fanart_5.Name = "PBAR_Fanart_5"
        Me.PBAR_Fanart_5.Size = New System.Drawing.Size(248, 10)
        Me.PBAR_Fanart_5.TabIndex = 81
        Me.PBAR_Fanart_5.Value = 51
        Me.PBAR_Fanart_5.Visible = False
        '
        'PBAR_Fanart_4
        '
        Me.PBAR_Fanart_4.BackColor = System.Drawing.Color.White
        Me.PBAR_Fanart_4.Location = New System.Drawing.Point(281, 281)
        Me.PBAR_Fanart_4.Name = "PBAR_Fanart_4"
        Me.PBAR_Fanart_4.Size = New System.Drawing.Size(248, 10)
        Me.PBAR_Fanart_4.TabIndex = 80
        Me.PBAR_Fanart_4.Value = 51
        Me.PBAR_Fanart_4.Visible = False
        '
        'PBAR_Fanart_3
        '
        Me.PBAR_Fanart_3.BackColor = System.Drawing.Color.White
        Me.PBAR_Fanart_3.Location = New System.Drawing.Point(14, 281)
        Me.PBAR_Fanart_3.Name = "PBAR_Fanart_3"
        Me.PBAR_Fanart_3.Size = New System.Drawing.Size(248, 10)
        Me.PBAR_Fanart_3.TabIndex = 79
        Me.PBAR_Fanart_3.Value = 51
        Me.PBAR_Fanart_3.Visible = False
        '
        'PBAR_Fanart_2
        '
        Me.PBAR_Fanart_2.BackColor = System.Drawing.Color.White
        Me.PBAR_Fanart_2.Location = New System.Drawing.Point(281, 134)
        Me.PBAR_Fanart_2.Name = "PBAR_Fanart_2"
        Me.PBAR_Fanart_2.Size = New System.Drawing.Size(248, 10)
        Me.PBAR_Fanart_2.TabIndex = 78
        Me.PBAR_Fanart_2.Value = 51
        Me.PBAR_Fanart_2.Visible = False
        '
        'PBAR_Fanart_1
        '
        Me.PBAR_Fanart_1.BackColor = System.Drawing.Color.White
        Me.PBAR_Fanart_1.Location = New System.Drawing.Point(14, 134)
        Me.PBAR_Fanart_1.Name = "PBAR_Fanart_1"
        Me.PBAR_Fanart_1.Size = New System.Drawing.Size(248, 10)
        Me.PBAR_Fanart_1.TabIndex = 77
        Me.PBAR_Fanart_1.Value = 51
        Me.PBAR_Fanart_1.Visible = False
        '
        'PB_DWL_Fanart
        '
        Me.PB_DWL_Fanart.BackColor = System.Drawing.Color.Transparent
        Me.PB_DWL_Fanart.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_DWL_Fanart.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_DWL_Fanart.Image = CType(resources.GetObject("PB_DWL_Fanart.Image"), System.Drawing.Image)
        Me.PB_DWL_Fanart.Location = New System.Drawing.Point(371, -35)
        Me.PB_DWL_Fanart.Name = "PB_DWL_Fanart"
        Me.PB_DWL_Fanart.Size = New System.Drawing.Size(252, 142)
        Me.PB_DWL_Fanart.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_DWL_Fanart.TabIndex = 13
        Me.PB_DWL_Fanart.TabStop = False
        Me.PB_DWL_Fanart.Tag = ""
        Me.PB_DWL_Fanart.Visible = False
        '
        'Label_Fanart_Next
        '
        Me.Label_Fanart_Next.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Fanart_Next.AutoSize = True
        Me.Label_Fanart_Next.BackColor = System.Drawing.Color.Transparent
        Me.Label_Fanart_Next.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_Fanart_Next.ForeColor = System.Drawing.Color.Black
        Me.Label_Fanart_Next.Location = New System.Drawing.Point(436, 457)
        Me.Label_Fanart_Next.Name = "Label_Fanart_Next"
        Me.Label_Fanart_Next.Size = New System.Drawing.Size(56, 13)
        Me.Label_Fanart_Next.TabIndex = 75
        Me.Label_Fanart_Next.Text = "Next page"
        '
        'Label_Fanart_Prev
        '
        Me.Label_Fanart_Prev.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Fanart_Prev.AutoSize = True
        Me.Label_Fanart_Prev.BackColor = System.Drawing.Color.Transparent
        Me.Label_Fanart_Prev.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_Fanart_Prev.ForeColor = System.Drawing.Color.Black
        Me.Label_Fanart_Prev.Location = New System.Drawing.Point(51, 457)
        Me.Label_Fanart_Prev.Name = "Label_Fanart_Prev"
        Me.Label_Fanart_Prev.Size = New System.Drawing.Size(75, 13)
        Me.Label_Fanart_Prev.TabIndex = 73
        Me.Label_Fanart_Prev.Text = "Previous page"
        '
        'PB_Fanart_6
        '
        Me.PB_Fanart_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_Fanart_6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Fanart_6.Location = New System.Drawing.Point(279, 298)
        Me.PB_Fanart_6.Name = "PB_Fanart_6"
        Me.PB_Fanart_6.Size = New System.Drawing.Size(252, 142)
        Me.PB_Fanart_6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Fanart_6.TabIndex = 17
        Me.PB_Fanart_6.TabStop = False
        Me.PB_Fanart_6.Tag = ""
        '
        'PB_Fanart_5
        '
        Me.PB_Fanart_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_Fanart_5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Fanart_5.Location = New System.Drawing.Point(12, 298)
        Me.PB_Fanart_5.Name = "PB_Fanart_5"
        Me.PB_Fanart_5.Size = New System.Drawing.Size(252, 142)
        Me.PB_Fanart_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Fanart_5.TabIndex = 16
        Me.PB_Fanart_5.TabStop = False
        Me.PB_Fanart_5.Tag = ""
        '
        'PB_Fanart_4
        '
        Me.PB_Fanart_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_Fanart_4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Fanart_4.Location = New System.Drawing.Point(279, 151)
        Me.PB_Fanart_4.Name = "PB_Fanart_4"
        Me.PB_Fanart_4.Size = New System.Drawing.Size(252, 142)
        Me.PB_Fanart_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Fanart_4.TabIndex = 15
        Me.PB_Fanart_4.TabStop = False
        Me.PB_Fanart_4.Tag = ""
        '
        'PB_Fanart_3
        '
        Me.PB_Fanart_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_Fanart_3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Fanart_3.Location = New System.Drawing.Point(12, 151)
        Me.PB_Fanart_3.Name = "PB_Fanart_3"
        Me.PB_Fanart_3.Size = New System.Drawing.Size(252, 142)
        Me.PB_Fanart_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Fanart_3.TabIndex = 14
        Me.PB_Fanart_3.TabStop = False
        Me.PB_Fanart_3.Tag = ""
        '
        'PB_Fanart_2
        '
        Me.PB_Fanart_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_Fanart_2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Fanart_2.Location = New System.Drawing.Point(279, 5)
        Me.PB_Fanart_2.Name = "PB_Fanart_2"
        Me.PB_Fanart_2.Size = New System.Drawing.Size(252, 142)
        Me.PB_Fanart_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Fanart_2.TabIndex = 12
        Me.PB_Fanart_2.TabStop = False
        Me.PB_Fanart_2.Tag = ""
        '
        'PB_Fanart_1
        '
        Me.PB_Fanart_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_Fanart_1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Fanart_1.Location = New System.Drawing.Point(12, 4)
        Me.PB_Fanart_1.Name = "PB_Fanart_1"
        Me.PB_Fanart_1.Size = New System.Drawing.Size(252, 142)
        Me.PB_Fanart_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Fanart_1.TabIndex = 11
        Me.PB_Fanart_1.TabStop = False
        Me.PB_Fanart_1.Tag = ""
        '
        'TabPage_Video
        '
        Me.TabPage_Video.BackColor = System.Drawing.Color.Gainsboro
        Me.TabPage_Video.Controls.Add(Me.Label_Video_Disclaimer)
        Me.TabPage_Video.Controls.Add(Me.Label_Video_Line)
        Me.TabPage_Video.Controls.Add(Me.Label_Video_URL)
        Me.TabPage_Video.Controls.Add(Me.Label_Video_Series)
        Me.TabPage_Video.Controls.Add(Me.WebBrowser_Video)
        Me.TabPage_Video.ForeColor = System.Drawing.Color.Black
        Me.TabPage_Video.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Video.Name = "TabPage_Video"
        Me.TabPage_Video.Size = New System.Drawing.Size(542, 483)
        Me.TabPage_Video.TabIndex = 5
        Me.TabPage_Video.Text = "Trailer"
        Me.TabPage_Video.UseVisualStyleBackColor = True
        '
        'Label_Video_Disclaimer
        '
        Me.Label_Video_Disclaimer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_Video_Disclaimer.BackColor = System.Drawing.Color.Transparent
        Me.Label_Video_Disclaimer.Location = New System.Drawing.Point(6, 460)
        Me.Label_Video_Disclaimer.Name = "Label_Video_Disclaimer"
        Me.Label_Video_Disclaimer.Size = New System.Drawing.Size(530, 19)
        Me.Label_Video_Disclaimer.TabIndex = 56
        Me.Label_Video_Disclaimer.Text = "Disclaimer: this video has been found on Youtube. We don't host or produce any vi" & _
            "deo."
        Me.Label_Video_Disclaimer.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label_Video_Line
        '
        Me.Label_Video_Line.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_Video_Line.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Video_Line.Location = New System.Drawing.Point(6, 453)
        Me.Label_Video_Line.Name = "Label_Video_Line"
        Me.Label_Video_Line.Size = New System.Drawing.Size(530, 1)
        Me.Label_Video_Line.TabIndex = 55
        '
        'Label_Video_URL
        '
        Me.Label_Video_URL.BackColor = System.Drawing.Color.Transparent
        Me.Label_Video_URL.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_Video_URL.Location = New System.Drawing.Point(6, 368)
        Me.Label_Video_URL.Name = "Label_Video_URL"
        Me.Label_Video_URL.Size = New System.Drawing.Size(530, 19)
        Me.Label_Video_URL.TabIndex = 54
        Me.Label_Video_URL.Text = "Youtube URL: http://youtu.be/-code"
        Me.Label_Video_URL.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label_Video_Series
        '
        Me.Label_Video_Series.BackColor = System.Drawing.Color.Gainsboro
        Me.Label_Video_Series.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Video_Series.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Video_Series.ForeColor = System.Drawing.Color.Black
        Me.Label_Video_Series.Image = CType(resources.GetObject("Label_Video_Series.Image"), System.Drawing.Image)
        Me.Label_Video_Series.Location = New System.Drawing.Point(6, 5)
        Me.Label_Video_Series.Name = "Label_Video_Series"
        Me.Label_Video_Series.Size = New System.Drawing.Size(530, 20)
        Me.Label_Video_Series.TabIndex = 44
        Me.Label_Video_Series.Text = "Series - Opening theme"
        Me.Label_Video_Series.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'WebBrowser_Video
        '
        Me.WebBrowser_Video.IsWebBrowserContextMenuEnabled = False
        Me.WebBrowser_Video.Location = New System.Drawing.Point(8, 30)
        Me.WebBrowser_Video.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser_Video.Name = "WebBrowser_Video"
        Me.WebBrowser_Video.ScrollBarsEnabled = False
        Me.WebBrowser_Video.Size = New System.Drawing.Size(528, 330)
        Me.WebBrowser_Video.TabIndex = 0
        '
        'TabPage_Bloopers
        '
        Me.TabPage_Bloopers.Controls.Add(Me.PB_Bloopers_6)
        Me.TabPage_Bloopers.Controls.Add(Me.PB_Bloopers_5)
        Me.TabPage_Bloopers.Controls.Add(Me.PB_Bloopers_4)
        Me.TabPage_Bloopers.Controls.Add(Me.PB_Bloopers_3)
        Me.TabPage_Bloopers.Controls.Add(Me.PB_Bloopers_2)
        Me.TabPage_Bloopers.Controls.Add(Me.PB_Bloopers_1)
        Me.TabPage_Bloopers.Controls.Add(Me.Label_Line_Bloopers)
        Me.TabPage_Bloopers.Controls.Add(Me.Label_Bloopers_Indexed)
        Me.TabPage_Bloopers.Controls.Add(Me.Label_Bloopers_Disclaimer)
        Me.TabPage_Bloopers.Controls.Add(Me.PB_Rotate_Bloopers)
        Me.TabPage_Bloopers.Controls.Add(Me.PB_Bloopers_Search)
        Me.TabPage_Bloopers.Controls.Add(Me.TB_Bloopers_Search)
        Me.TabPage_Bloopers.Controls.Add(Me.Label12)
        Me.TabPage_Bloopers.Controls.Add(Me.ListView_Bloopers)
        Me.TabPage_Bloopers.Controls.Add(Me.Label20)
        Me.TabPage_Bloopers.Controls.Add(Me.WebBrowser_Bloopers)
        Me.TabPage_Bloopers.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Bloopers.Name = "TabPage_Bloopers"
        Me.TabPage_Bloopers.Size = New System.Drawing.Size(542, 483)
        Me.TabPage_Bloopers.TabIndex = 6
        Me.TabPage_Bloopers.Text = "Bloopers"
        Me.TabPage_Bloopers.UseVisualStyleBackColor = True
        '
        'PB_Bloopers_6
        '
        Me.PB_Bloopers_6.BackColor = System.Drawing.Color.Transparent
        Me.PB_Bloopers_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_Bloopers_6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Bloopers_6.Location = New System.Drawing.Point(444, 370)
        Me.PB_Bloopers_6.Name = "PB_Bloopers_6"
        Me.PB_Bloopers_6.Size = New System.Drawing.Size(90, 68)
        Me.PB_Bloopers_6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Bloopers_6.TabIndex = 119
        Me.PB_Bloopers_6.TabStop = False
        Me.PB_Bloopers_6.Tag = ""
        '
        'PB_Bloopers_5
        '
        Me.PB_Bloopers_5.BackColor = System.Drawing.Color.Transparent
        Me.PB_Bloopers_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_Bloopers_5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Bloopers_5.Location = New System.Drawing.Point(444, 300)
        Me.PB_Bloopers_5.Name = "PB_Bloopers_5"
        Me.PB_Bloopers_5.Size = New System.Drawing.Size(90, 68)
        Me.PB_Bloopers_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Bloopers_5.TabIndex = 118
        Me.PB_Bloopers_5.TabStop = False
        Me.PB_Bloopers_5.Tag = ""
        '
        'PB_Bloopers_4
        '
        Me.PB_Bloopers_4.BackColor = System.Drawing.Color.Transparent
        Me.PB_Bloopers_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_Bloopers_4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Bloopers_4.Location = New System.Drawing.Point(444, 230)
        Me.PB_Bloopers_4.Name = "PB_Bloopers_4"
        Me.PB_Bloopers_4.Size = New System.Drawing.Size(90, 68)
        Me.PB_Bloopers_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Bloopers_4.TabIndex = 117
        Me.PB_Bloopers_4.TabStop = False
        Me.PB_Bloopers_4.Tag = ""
        '
        'PB_Bloopers_3
        '
        Me.PB_Bloopers_3.BackColor = System.Drawing.Color.Transparent
        Me.PB_Bloopers_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_Bloopers_3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Bloopers_3.Location = New System.Drawing.Point(444, 160)
        Me.PB_Bloopers_3.Name = "PB_Bloopers_3"
        Me.PB_Bloopers_3.Size = New System.Drawing.Size(90, 68)
        Me.PB_Bloopers_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Bloopers_3.TabIndex = 116
        Me.PB_Bloopers_3.TabStop = False
        Me.PB_Bloopers_3.Tag = ""
        '
        'PB_Bloopers_2
        '
        Me.PB_Bloopers_2.BackColor = System.Drawing.Color.Transparent
        Me.PB_Bloopers_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_Bloopers_2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Bloopers_2.Location = New System.Drawing.Point(444, 90)
        Me.PB_Bloopers_2.Name = "PB_Bloopers_2"
        Me.PB_Bloopers_2.Size = New System.Drawing.Size(90, 68)
        Me.PB_Bloopers_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Bloopers_2.TabIndex = 115
        Me.PB_Bloopers_2.TabStop = False
        Me.PB_Bloopers_2.Tag = ""
        '
        'PB_Bloopers_1
        '
        Me.PB_Bloopers_1.BackColor = System.Drawing.Color.Transparent
        Me.PB_Bloopers_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_Bloopers_1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Bloopers_1.Location = New System.Drawing.Point(444, 20)
        Me.PB_Bloopers_1.Name = "PB_Bloopers_1"
        Me.PB_Bloopers_1.Size = New System.Drawing.Size(90, 68)
        Me.PB_Bloopers_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Bloopers_1.TabIndex = 114
        Me.PB_Bloopers_1.TabStop = False
        Me.PB_Bloopers_1.Tag = ""
        '
        'Label_Line_Bloopers
        '
        Me.Label_Line_Bloopers.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_Line_Bloopers.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Line_Bloopers.Location = New System.Drawing.Point(-7, 457)
        Me.Label_Line_Bloopers.Name = "Label_Line_Bloopers"
        Me.Label_Line_Bloopers.Size = New System.Drawing.Size(558, 1)
        Me.Label_Line_Bloopers.TabIndex = 113
        '
        'Label_Bloopers_Indexed
        '
        Me.Label_Bloopers_Indexed.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_Bloopers_Indexed.BackColor = System.Drawing.Color.Transparent
        Me.Label_Bloopers_Indexed.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_Bloopers_Indexed.Location = New System.Drawing.Point(3, 441)
        Me.Label_Bloopers_Indexed.Name = "Label_Bloopers_Indexed"
        Me.Label_Bloopers_Indexed.Size = New System.Drawing.Size(531, 19)
        Me.Label_Bloopers_Indexed.TabIndex = 112
        Me.Label_Bloopers_Indexed.Text = "Total videos indexed: 25 (updated on 2011/06/28 - 12:22)"
        Me.Label_Bloopers_Indexed.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label_Bloopers_Disclaimer
        '
        Me.Label_Bloopers_Disclaimer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_Bloopers_Disclaimer.BackColor = System.Drawing.Color.Transparent
        Me.Label_Bloopers_Disclaimer.Location = New System.Drawing.Point(3, 461)
        Me.Label_Bloopers_Disclaimer.Name = "Label_Bloopers_Disclaimer"
        Me.Label_Bloopers_Disclaimer.Size = New System.Drawing.Size(531, 19)
        Me.Label_Bloopers_Disclaimer.TabIndex = 111
        Me.Label_Bloopers_Disclaimer.Text = "Disclaimer: these videos has been found on Youtube. We don't host or produce any " & _
            "video."
        Me.Label_Bloopers_Disclaimer.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PB_Rotate_Bloopers
        '
        Me.PB_Rotate_Bloopers.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB_Rotate_Bloopers.BackColor = System.Drawing.Color.Transparent
        Me.PB_Rotate_Bloopers.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Rotate_Bloopers.Image = CType(resources.GetObject("PB_Rotate_Bloopers.Image"), System.Drawing.Image)
        Me.PB_Rotate_Bloopers.Location = New System.Drawing.Point(521, 2)
        Me.PB_Rotate_Bloopers.Name = "PB_Rotate_Bloopers"
        Me.PB_Rotate_Bloopers.Size = New System.Drawing.Size(16, 16)
        Me.PB_Rotate_Bloopers.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PB_Rotate_Bloopers.TabIndex = 110
        Me.PB_Rotate_Bloopers.TabStop = False
        '
        'PB_Bloopers_Search
        '
        Me.PB_Bloopers_Search.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB_Bloopers_Search.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Bloopers_Search.Image = CType(resources.GetObject("PB_Bloopers_Search.Image"), System.Drawing.Image)
        Me.PB_Bloopers_Search.Location = New System.Drawing.Point(391, 256)
        Me.PB_Bloopers_Search.Name = "PB_Bloopers_Search"
        Me.PB_Bloopers_Search.Size = New System.Drawing.Size(20, 20)
        Me.PB_Bloopers_Search.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PB_Bloopers_Search.TabIndex = 108
        Me.PB_Bloopers_Search.TabStop = False
        '
        'TB_Bloopers_Search
        '
        Me.TB_Bloopers_Search.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TB_Bloopers_Search.Location = New System.Drawing.Point(86, 256)
        Me.TB_Bloopers_Search.Name = "TB_Bloopers_Search"
        Me.TB_Bloopers_Search.Size = New System.Drawing.Size(299, 20)
        Me.TB_Bloopers_Search.TabIndex = 107
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Gainsboro
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Image = CType(resources.GetObject("Label12.Image"), System.Drawing.Image)
        Me.Label12.Location = New System.Drawing.Point(24, 256)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(59, 20)
        Me.Label12.TabIndex = 106
        Me.Label12.Text = "Search"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ListView_Bloopers
        '
        Me.ListView_Bloopers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ListView_Bloopers.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader_Bloopers})
        Me.ListView_Bloopers.FullRowSelect = True
        ListViewGroup1.Header = "Bloopers"
        ListViewGroup1.Name = "ListViewGroup_Bloopers"
        ListViewGroup1.Tag = "bloopers"
        Me.ListView_Bloopers.Groups.AddRange(New System.Windows.Forms.ListViewGroup() {ListViewGroup1})
        ListViewItem5.Group = ListViewGroup1
        Me.ListView_Bloopers.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem5})
        Me.ListView_Bloopers.Location = New System.Drawing.Point(3, 279)
        Me.ListView_Bloopers.MultiSelect = False
        Me.ListView_Bloopers.Name = "ListView_Bloopers"
        Me.ListView_Bloopers.Size = New System.Drawing.Size(435, 159)
        Me.ListView_Bloopers.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListView_Bloopers.TabIndex = 105
        Me.ListView_Bloopers.UseCompatibleStateImageBehavior = False
        Me.ListView_Bloopers.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader_Bloopers
        '
        Me.ColumnHeader_Bloopers.Text = "Bloopers"
        Me.ColumnHeader_Bloopers.Width = 406
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Location = New System.Drawing.Point(434, 3)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(87, 16)
        Me.Label20.TabIndex = 109
        Me.Label20.Text = "Random videos"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'WebBrowser_Bloopers
        '
        Me.WebBrowser_Bloopers.IsWebBrowserContextMenuEnabled = False
        Me.WebBrowser_Bloopers.Location = New System.Drawing.Point(24, 3)
        Me.WebBrowser_Bloopers.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser_Bloopers.Name = "WebBrowser_Bloopers"
        Me.WebBrowser_Bloopers.ScrollBarsEnabled = False
        Me.WebBrowser_Bloopers.Size = New System.Drawing.Size(387, 250)
        Me.WebBrowser_Bloopers.TabIndex = 120
        '
        'PB_Search_Clear
        '
        Me.PB_Search_Clear.BackColor = System.Drawing.Color.Transparent
        Me.PB_Search_Clear.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Search_Clear.Image = CType(resources.GetObject("PB_Search_Clear.Image"), System.Drawing.Image)
        Me.PB_Search_Clear.Location = New System.Drawing.Point(344, 69)
        Me.PB_Search_Clear.Name = "PB_Search_Clear"
        Me.PB_Search_Clear.Size = New System.Drawing.Size(20, 20)
        Me.PB_Search_Clear.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PB_Search_Clear.TabIndex = 87
        Me.PB_Search_Clear.TabStop = False
        '
        'PB_Search_Movie
        '
        Me.PB_Search_Movie.BackColor = System.Drawing.Color.Transparent
        Me.PB_Search_Movie.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Search_Movie.Image = CType(resources.GetObject("PB_Search_Movie.Image"), System.Drawing.Image)
        Me.PB_Search_Movie.Location = New System.Drawing.Point(320, 69)
        Me.PB_Search_Movie.Name = "PB_Search_Movie"
        Me.PB_Search_Movie.Size = New System.Drawing.Size(20, 20)
        Me.PB_Search_Movie.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PB_Search_Movie.TabIndex = 86
        Me.PB_Search_Movie.TabStop = False
        '
        'TB_Filter
        '
        Me.TB_Filter.BackColor = System.Drawing.Color.Azure
        Me.TB_Filter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Filter.ForeColor = System.Drawing.Color.Black
        Me.TB_Filter.Location = New System.Drawing.Point(89, 69)
        Me.TB_Filter.Name = "TB_Filter"
        Me.TB_Filter.Size = New System.Drawing.Size(228, 20)
        Me.TB_Filter.TabIndex = 84
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Gainsboro
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label19.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Image = CType(resources.GetObject("Label19.Image"), System.Drawing.Image)
        Me.Label19.Location = New System.Drawing.Point(3, 69)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(84, 20)
        Me.Label19.TabIndex = 85
        Me.Label19.Text = "Find a movie"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PBAR_Tree
        '
        Me.PBAR_Tree.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PBAR_Tree.BackColor = System.Drawing.Color.White
        Me.PBAR_Tree.Location = New System.Drawing.Point(6, 634)
        Me.PBAR_Tree.Name = "PBAR_Tree"
        Me.PBAR_Tree.Size = New System.Drawing.Size(334, 10)
        Me.PBAR_Tree.TabIndex = 83
        Me.PBAR_Tree.Value = 51
        Me.PBAR_Tree.Visible = False
        '
        'PB_Config
        '
        Me.PB_Config.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB_Config.BackColor = System.Drawing.Color.Transparent
        Me.PB_Config.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Config.Image = CType(resources.GetObject("PB_Config.Image"), System.Drawing.Image)
        Me.PB_Config.Location = New System.Drawing.Point(680, 602)
        Me.PB_Config.Name = "PB_Config"
        Me.PB_Config.Size = New System.Drawing.Size(32, 32)
        Me.PB_Config.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PB_Config.TabIndex = 49
        Me.PB_Config.TabStop = False
        '
        'PictureBox_Star0
        '
        Me.PictureBox_Star0.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Star0.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox_Star0.Image = CType(resources.GetObject("PictureBox_Star0.Image"), System.Drawing.Image)
        Me.PictureBox_Star0.Location = New System.Drawing.Point(296, 16)
        Me.PictureBox_Star0.Name = "PictureBox_Star0"
        Me.PictureBox_Star0.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox_Star0.TabIndex = 62
        Me.PictureBox_Star0.TabStop = False
        '
        'PictureBox_Star1
        '
        Me.PictureBox_Star1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Star1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox_Star1.Image = CType(resources.GetObject("PictureBox_Star1.Image"), System.Drawing.Image)
        Me.PictureBox_Star1.Location = New System.Drawing.Point(318, 16)
        Me.PictureBox_Star1.Name = "PictureBox_Star1"
        Me.PictureBox_Star1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox_Star1.TabIndex = 63
        Me.PictureBox_Star1.TabStop = False
        '
        'PictureBox_Star2
        '
        Me.PictureBox_Star2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Star2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox_Star2.Image = CType(resources.GetObject("PictureBox_Star2.Image"), System.Drawing.Image)
        Me.PictureBox_Star2.Location = New System.Drawing.Point(340, 16)
        Me.PictureBox_Star2.Name = "PictureBox_Star2"
        Me.PictureBox_Star2.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox_Star2.TabIndex = 64
        Me.PictureBox_Star2.TabStop = False
        '
        'Lbl_Status
        '
        Me.Lbl_Status.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lbl_Status.BackColor = System.Drawing.Color.Gainsboro
        Me.Lbl_Status.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_Status.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Status.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Status.Image = CType(resources.GetObject("Lbl_Status.Image"), System.Drawing.Image)
        Me.Lbl_Status.Location = New System.Drawing.Point(370, 581)
        Me.Lbl_Status.Name = "Lbl_Status"
        Me.Lbl_Status.Size = New System.Drawing.Size(550, 20)
        Me.Lbl_Status.TabIndex = 65
        Me.Lbl_Status.Text = "Initializing MovieDB... please wait..."
        Me.Lbl_Status.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PB_Donate
        '
        Me.PB_Donate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB_Donate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Donate.Image = CType(resources.GetObject("PB_Donate.Image"), System.Drawing.Image)
        Me.PB_Donate.Location = New System.Drawing.Point(828, 608)
        Me.PB_Donate.Name = "PB_Donate"
        Me.PB_Donate.Size = New System.Drawing.Size(88, 35)
        Me.PB_Donate.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PB_Donate.TabIndex = 66
        Me.PB_Donate.TabStop = False
        '
        'Label_Config
        '
        Me.Label_Config.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Config.AutoSize = True
        Me.Label_Config.BackColor = System.Drawing.Color.Transparent
        Me.Label_Config.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_Config.ForeColor = System.Drawing.Color.Black
        Me.Label_Config.Location = New System.Drawing.Point(675, 634)
        Me.Label_Config.Name = "Label_Config"
        Me.Label_Config.Size = New System.Drawing.Size(43, 13)
        Me.Label_Config.TabIndex = 67
        Me.Label_Config.Text = "Options"
        '
        'PB_PRG_Icon
        '
        Me.PB_PRG_Icon.BackColor = System.Drawing.Color.Transparent
        Me.PB_PRG_Icon.Image = CType(resources.GetObject("PB_PRG_Icon.Image"), System.Drawing.Image)
        Me.PB_PRG_Icon.Location = New System.Drawing.Point(3, 10)
        Me.PB_PRG_Icon.Name = "PB_PRG_Icon"
        Me.PB_PRG_Icon.Size = New System.Drawing.Size(50, 50)
        Me.PB_PRG_Icon.TabIndex = 68
        Me.PB_PRG_Icon.TabStop = False
        '
        'Label_PRG_Title
        '
        Me.Label_PRG_Title.AutoSize = True
        Me.Label_PRG_Title.BackColor = System.Drawing.Color.Transparent
        Me.Label_PRG_Title.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_PRG_Title.ForeColor = System.Drawing.Color.Black
        Me.Label_PRG_Title.Location = New System.Drawing.Point(55, 13)
        Me.Label_PRG_Title.Name = "Label_PRG_Title"
        Me.Label_PRG_Title.Size = New System.Drawing.Size(296, 33)
        Me.Label_PRG_Title.TabIndex = 69
        Me.Label_PRG_Title.Text = "Free MovieDB v0.00b"
        '
        'PB_About
        '
        Me.PB_About.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB_About.BackColor = System.Drawing.Color.Transparent
        Me.PB_About.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_About.Image = CType(resources.GetObject("PB_About.Image"), System.Drawing.Image)
        Me.PB_About.Location = New System.Drawing.Point(734, 602)
        Me.PB_About.Name = "PB_About"
        Me.PB_About.Size = New System.Drawing.Size(32, 32)
        Me.PB_About.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PB_About.TabIndex = 70
        Me.PB_About.TabStop = False
        '
        'PB_UpdateAll
        '
        Me.PB_UpdateAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB_UpdateAll.BackColor = System.Drawing.Color.Transparent
        Me.PB_UpdateAll.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_UpdateAll.Image = CType(resources.GetObject("PB_UpdateAll.Image"), System.Drawing.Image)
        Me.PB_UpdateAll.Location = New System.Drawing.Point(398, 602)
        Me.PB_UpdateAll.Name = "PB_UpdateAll"
        Me.PB_UpdateAll.Size = New System.Drawing.Size(32, 32)
        Me.PB_UpdateAll.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PB_UpdateAll.TabIndex = 72
        Me.PB_UpdateAll.TabStop = False
        '
        'Label_UpdateAll
        '
        Me.Label_UpdateAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_UpdateAll.AutoSize = True
        Me.Label_UpdateAll.BackColor = System.Drawing.Color.Transparent
        Me.Label_UpdateAll.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_UpdateAll.ForeColor = System.Drawing.Color.Black
        Me.Label_UpdateAll.Location = New System.Drawing.Point(369, 634)
        Me.Label_UpdateAll.Name = "Label_UpdateAll"
        Me.Label_UpdateAll.Size = New System.Drawing.Size(91, 13)
        Me.Label_UpdateAll.TabIndex = 72
        Me.Label_UpdateAll.Text = "Update all movies"
        '
        'PB_RND_IMG_1
        '
        Me.PB_RND_IMG_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB_RND_IMG_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_RND_IMG_1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_RND_IMG_1.Location = New System.Drawing.Point(370, 6)
        Me.PB_RND_IMG_1.MaximumSize = New System.Drawing.Size(252, 142)
        Me.PB_RND_IMG_1.Name = "PB_RND_IMG_1"
        Me.PB_RND_IMG_1.Size = New System.Drawing.Size(106, 60)
        Me.PB_RND_IMG_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_RND_IMG_1.TabIndex = 73
        Me.PB_RND_IMG_1.TabStop = False
        Me.PB_RND_IMG_1.Tag = ""
        Me.PB_RND_IMG_1.Visible = False
        '
        'PB_RND_IMG_2
        '
        Me.PB_RND_IMG_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB_RND_IMG_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_RND_IMG_2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_RND_IMG_2.Location = New System.Drawing.Point(511, 6)
        Me.PB_RND_IMG_2.MaximumSize = New System.Drawing.Size(252, 142)
        Me.PB_RND_IMG_2.Name = "PB_RND_IMG_2"
        Me.PB_RND_IMG_2.Size = New System.Drawing.Size(106, 60)
        Me.PB_RND_IMG_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_RND_IMG_2.TabIndex = 74
        Me.PB_RND_IMG_2.TabStop = False
        Me.PB_RND_IMG_2.Tag = ""
        Me.PB_RND_IMG_2.Visible = False
        '
        'PB_RND_IMG_3
        '
        Me.PB_RND_IMG_3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB_RND_IMG_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_RND_IMG_3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_RND_IMG_3.Location = New System.Drawing.Point(651, 6)
        Me.PB_RND_IMG_3.MaximumSize = New System.Drawing.Size(252, 142)
        Me.PB_RND_IMG_3.Name = "PB_RND_IMG_3"
        Me.PB_RND_IMG_3.Size = New System.Drawing.Size(106, 60)
        Me.PB_RND_IMG_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_RND_IMG_3.TabIndex = 75
        Me.PB_RND_IMG_3.TabStop = False
        Me.PB_RND_IMG_3.Tag = ""
        Me.PB_RND_IMG_3.Visible = False
        '
        'PB_RND_IMG_4
        '
        Me.PB_RND_IMG_4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB_RND_IMG_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_RND_IMG_4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_RND_IMG_4.Location = New System.Drawing.Point(788, 6)
        Me.PB_RND_IMG_4.MaximumSize = New System.Drawing.Size(252, 142)
        Me.PB_RND_IMG_4.Name = "PB_RND_IMG_4"
        Me.PB_RND_IMG_4.Size = New System.Drawing.Size(106, 60)
        Me.PB_RND_IMG_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_RND_IMG_4.TabIndex = 76
        Me.PB_RND_IMG_4.TabStop = False
        Me.PB_RND_IMG_4.Tag = ""
        Me.PB_RND_IMG_4.Visible = False
        '
        'Timer_Fanart
        '
        Me.Timer_Fanart.Interval = 60000
        '
        'PB_Rotate_Fanart
        '
        Me.PB_Rotate_Fanart.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB_Rotate_Fanart.BackColor = System.Drawing.Color.Transparent
        Me.PB_Rotate_Fanart.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Rotate_Fanart.Image = CType(resources.GetObject("PB_Rotate_Fanart.Image"), System.Drawing.Image)
        Me.PB_Rotate_Fanart.Location = New System.Drawing.Point(899, 47)
        Me.PB_Rotate_Fanart.Name = "PB_Rotate_Fanart"
        Me.PB_Rotate_Fanart.Size = New System.Drawing.Size(16, 16)
        Me.PB_Rotate_Fanart.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PB_Rotate_Fanart.TabIndex = 77
        Me.PB_Rotate_Fanart.TabStop = False
        Me.PB_Rotate_Fanart.Visible = False
        '
        'PB_Facebook
        '
        Me.PB_Facebook.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB_Facebook.BackColor = System.Drawing.Color.Transparent
        Me.PB_Facebook.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Facebook.Image = CType(resources.GetObject("PB_Facebook.Image"), System.Drawing.Image)
        Me.PB_Facebook.Location = New System.Drawing.Point(784, 608)
        Me.PB_Facebook.Name = "PB_Facebook"
        Me.PB_Facebook.Size = New System.Drawing.Size(35, 35)
        Me.PB_Facebook.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PB_Facebook.TabIndex = 78
        Me.PB_Facebook.TabStop = False
        '
        'CMS_Images
        '
        Me.CMS_Images.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSM_Browse_Path, Me.TSM_Copy_Img_File, Me.ToolStripSeparator5, Me.TSM_Copy_Img, Me.TSM_Copy_ImgTmb})
        Me.CMS_Images.Name = "CMS_Images"
        Me.CMS_Images.Size = New System.Drawing.Size(247, 98)
        '
        'TSM_Browse_Path
        '
        Me.TSM_Browse_Path.Name = "TSM_Browse_Path"
        Me.TSM_Browse_Path.Size = New System.Drawing.Size(246, 22)
        Me.TSM_Browse_Path.Text = "Browse gallery path with explorer"
        '
        'TSM_Copy_Img_File
        '
        Me.TSM_Copy_Img_File.Name = "TSM_Copy_Img_File"
        Me.TSM_Copy_Img_File.Size = New System.Drawing.Size(246, 22)
        Me.TSM_Copy_Img_File.Text = "Copy image path to clipboard"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(243, 6)
        '
        'TSM_Copy_Img
        '
        Me.TSM_Copy_Img.Name = "TSM_Copy_Img"
        Me.TSM_Copy_Img.Size = New System.Drawing.Size(246, 22)
        Me.TSM_Copy_Img.Text = "Copy image to clipboard"
        '
        'TSM_Copy_ImgTmb
        '
        Me.TSM_Copy_ImgTmb.Name = "TSM_Copy_ImgTmb"
        Me.TSM_Copy_ImgTmb.Size = New System.Drawing.Size(246, 22)
        Me.TSM_Copy_ImgTmb.Text = "Copy thumbnail to clipboard"
        '
        'CMS_NoImage
        '
        Me.CMS_NoImage.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1})
        Me.CMS_NoImage.Name = "CMS_NoImage"
        Me.CMS_NoImage.Size = New System.Drawing.Size(180, 26)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripMenuItem1.Enabled = False
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(179, 22)
        Me.ToolStripMenuItem1.Text = "Image not available"
        '
        'PB_CompactDB
        '
        Me.PB_CompactDB.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB_CompactDB.BackColor = System.Drawing.Color.Transparent
        Me.PB_CompactDB.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_CompactDB.Image = CType(resources.GetObject("PB_CompactDB.Image"), System.Drawing.Image)
        Me.PB_CompactDB.Location = New System.Drawing.Point(614, 602)
        Me.PB_CompactDB.Name = "PB_CompactDB"
        Me.PB_CompactDB.Size = New System.Drawing.Size(32, 32)
        Me.PB_CompactDB.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PB_CompactDB.TabIndex = 79
        Me.PB_CompactDB.TabStop = False
        '
        'Label_CompactDB
        '
        Me.Label_CompactDB.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_CompactDB.AutoSize = True
        Me.Label_CompactDB.BackColor = System.Drawing.Color.Transparent
        Me.Label_CompactDB.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_CompactDB.ForeColor = System.Drawing.Color.Black
        Me.Label_CompactDB.Location = New System.Drawing.Point(597, 634)
        Me.Label_CompactDB.Name = "Label_CompactDB"
        Me.Label_CompactDB.Size = New System.Drawing.Size(67, 13)
        Me.Label_CompactDB.TabIndex = 80
        Me.Label_CompactDB.Text = "Compact DB"
        '
        'CMS_Info
        '
        Me.CMS_Info.BackColor = System.Drawing.Color.White
        Me.CMS_Info.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSM_Info})
        Me.CMS_Info.Name = "CMS_Info"
        Me.CMS_Info.Size = New System.Drawing.Size(170, 26)
        '
        'TSM_Info
        '
        Me.TSM_Info.Name = "TSM_Info"
        Me.TSM_Info.Size = New System.Drawing.Size(169, 22)
        Me.TSM_Info.Text = "TheTVDB.com ID:"
        '
        'Label_Data_Line
        '
        Me.Label_Data_Line.BackColor = System.Drawing.Color.Transparent
        Me.Label_Data_Line.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Data_Line.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Data_Line.ForeColor = System.Drawing.Color.Black
        Me.Label_Data_Line.Location = New System.Drawing.Point(62, 47)
        Me.Label_Data_Line.Name = "Label_Data_Line"
        Me.Label_Data_Line.Size = New System.Drawing.Size(287, 5)
        Me.Label_Data_Line.TabIndex = 84
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(59, 49)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(289, 13)
        Me.Label18.TabIndex = 83
        Me.Label18.Text = "Data downloaded from themoviedb.org (an open movies db)"
        '
        'Label_About
        '
        Me.Label_About.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_About.AutoSize = True
        Me.Label_About.BackColor = System.Drawing.Color.Transparent
        Me.Label_About.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_About.ForeColor = System.Drawing.Color.Black
        Me.Label_About.Location = New System.Drawing.Point(733, 634)
        Me.Label_About.Name = "Label_About"
        Me.Label_About.Size = New System.Drawing.Size(35, 13)
        Me.Label_About.TabIndex = 90
        Me.Label_About.Text = "About"
        '
        'Label_ScanDir
        '
        Me.Label_ScanDir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_ScanDir.AutoSize = True
        Me.Label_ScanDir.BackColor = System.Drawing.Color.Transparent
        Me.Label_ScanDir.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_ScanDir.ForeColor = System.Drawing.Color.Black
        Me.Label_ScanDir.Location = New System.Drawing.Point(469, 634)
        Me.Label_ScanDir.Name = "Label_ScanDir"
        Me.Label_ScanDir.Size = New System.Drawing.Size(119, 13)
        Me.Label_ScanDir.TabIndex = 92
        Me.Label_ScanDir.Text = "Scan directory && search"
        '
        'PB_ScanDir
        '
        Me.PB_ScanDir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB_ScanDir.BackColor = System.Drawing.Color.Transparent
        Me.PB_ScanDir.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_ScanDir.Image = CType(resources.GetObject("PB_ScanDir.Image"), System.Drawing.Image)
        Me.PB_ScanDir.Location = New System.Drawing.Point(511, 602)
        Me.PB_ScanDir.Name = "PB_ScanDir"
        Me.PB_ScanDir.Size = New System.Drawing.Size(32, 32)
        Me.PB_ScanDir.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PB_ScanDir.TabIndex = 91
        Me.PB_ScanDir.TabStop = False
        '
        'WebBrowser_Stats
        '
        Me.WebBrowser_Stats.Location = New System.Drawing.Point(444, 608)
        Me.WebBrowser_Stats.Margin = New System.Windows.Forms.Padding(0)
        Me.WebBrowser_Stats.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser_Stats.Name = "WebBrowser_Stats"
        Me.WebBrowser_Stats.ScrollBarsEnabled = False
        Me.WebBrowser_Stats.Size = New System.Drawing.Size(48, 21)
        Me.WebBrowser_Stats.TabIndex = 104
        Me.WebBrowser_Stats.Visible = False
        '
        'Timer_Alert
        '
        Me.Timer_Alert.Interval = 1000
        '
        'Form_Main
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Lavender
        Me.ClientSize = New System.Drawing.Size(930, 655)
        Me.Controls.Add(Me.WebBrowser_Stats)
        Me.Controls.Add(Me.Label_ScanDir)
        Me.Controls.Add(Me.PB_ScanDir)
        Me.Controls.Add(Me.Label_About)
        Me.Controls.Add(Me.PB_Search_Clear)
        Me.Controls.Add(Me.Label_Data_Line)
        Me.Controls.Add(Me.PB_Search_Movie)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.TB_Filter)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.PBAR_Tree)
        Me.Controls.Add(Me.PB_Facebook)
        Me.Controls.Add(Me.TreeView_TV)
        Me.Controls.Add(Me.Label_CompactDB)
        Me.Controls.Add(Me.PB_Rotate_Fanart)
        Me.Controls.Add(Me.PB_CompactDB)
        Me.Controls.Add(Me.PB_RND_IMG_4)
        Me.Controls.Add(Me.PB_RND_IMG_3)
        Me.Controls.Add(Me.PB_RND_IMG_2)
        Me.Controls.Add(Me.PB_RND_IMG_1)
        Me.Controls.Add(Me.PB_PRG_Icon)
        Me.Controls.Add(Me.PB_UpdateAll)
        Me.Controls.Add(Me.Label_UpdateAll)
        Me.Controls.Add(Me.PB_About)
        Me.Controls.Add(Me.PB_Donate)
        Me.Controls.Add(Me.Lbl_Status)
        Me.Controls.Add(Me.Label_Config)
        Me.Controls.Add(Me.TabControl_Tv)
        Me.Controls.Add(Me.PictureBox_Star2)
        Me.Controls.Add(Me.PictureBox_Star1)
        Me.Controls.Add(Me.PictureBox_Star0)
        Me.Controls.Add(Me.PB_Config)
        Me.Controls.Add(Me.Label_PRG_Title)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(938, 689)
        Me.Name = "Form_Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Free MovieDB"
        Me.CMS_Movie.ResumeLayout(False)
        Me.TabControl_Tv.ResumeLayout(False)
        Me.TabPage_AddSeries.ResumeLayout(False)
        Me.TabPage_AddSeries.PerformLayout()
        Me.GroupBox_Wait.ResumeLayout(False)
        Me.GroupBox_Wait.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_GetData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Add_Movie, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_SearchBanner, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Series.ResumeLayout(False)
        Me.TabPage_Series.PerformLayout()
        CType(Me.PB_Location_C, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Location_M, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Location, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Movie_Backdrop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Star_10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Star_9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Star_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Star_7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Star_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Star_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Star_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Star_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Star_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Star_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Movie_Poster, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Cast.ResumeLayout(False)
        CType(Me.PB_NOT_Screens, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_NOT_Seasons, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl_Cast.ResumeLayout(False)
        Me.TabPage_Biography.ResumeLayout(False)
        Me.TabPage_Biography.PerformLayout()
        Me.TabPage_Filmography.ResumeLayout(False)
        Me.TabPage_Images.ResumeLayout(False)
        Me.TabPage_Images.PerformLayout()
        CType(Me.PB_Images_12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Images_06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Images_11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Images_05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Images_10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Images_04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Images_09, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Images_03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Images_08, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Images_02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Images_07, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Images_Next, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Images_Prev, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Images_01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Cast_Actor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Posters.ResumeLayout(False)
        Me.TabPage_Posters.PerformLayout()
        CType(Me.PB_DWL_Screens, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_DWL_Posters, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Posters_Next, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Posters_Prev, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Posters_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Posters_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Posters_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Posters_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Posters_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Blank_Actor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Posters_6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Fanart.ResumeLayout(False)
        Me.TabPage_Fanart.PerformLayout()
        CType(Me.PB_Fanart_Next, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Fanart_Prev, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_DWL_Fanart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Fanart_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Fanart_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Fanart_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Fanart_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Fanart_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Fanart_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Video.ResumeLayout(False)
        Me.TabPage_Bloopers.ResumeLayout(False)
        Me.TabPage_Bloopers.PerformLayout()
        CType(Me.PB_Bloopers_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Bloopers_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Bloopers_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Bloopers_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Bloopers_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Bloopers_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Rotate_Bloopers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Bloopers_Search, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Search_Clear, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Search_Movie, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Config, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Star0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Star1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Star2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Donate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_PRG_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_About, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_UpdateAll, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_RND_IMG_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_RND_IMG_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_RND_IMG_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_RND_IMG_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Rotate_Fanart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Facebook, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMS_Images.ResumeLayout(False)
        Me.CMS_NoImage.ResumeLayout(False)
        CType(Me.PB_CompactDB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMS_Info.ResumeLayout(False)
        CType(Me.PB_ScanDir, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region


End Class
