''' <summary>
''' Main Form
''' </summary>
Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Friend WithEvents TSM_Browse_Path As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_Copy_Img_File As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_Copy_ImgTmb As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSM_Copy_Img As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS_NoImage As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PB_CompactDB As System.Windows.Forms.PictureBox
    Friend WithEvents Label_CompactDB As System.Windows.Forms.Label
    Friend WithEvents TabPage_Video As System.Windows.Forms.TabPage
    Friend WithEvents WebBrowser_Video As System.Windows.Forms.WebBrowser
    Friend WithEvents Label_Video_Series As System.Windows.Forms.Label
    Friend WithEvents Label_Video_URL As System.Windows.Forms.Label
    Friend WithEvents IMG_List As System.Windows.Forms.ImageList
    Friend WithEvents CK_Watched As System.Windows.Forms.CheckBox
    Friend WithEvents CMS_Info As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TSM_Info As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TB_Movie_Runtime As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CB_Movie_Location As System.Windows.Forms.ComboBox
    Friend WithEvents PB_Location As System.Windows.Forms.PictureBox
    Friend WithEvents PB_Location_C As System.Windows.Forms.PictureBox
    Friend WithEvents PB_Location_M As System.Windows.Forms.PictureBox
    Friend WithEvents TB_Movie_Tagline As System.Windows.Forms.Label
    Friend WithEvents TB_Movie_Votes As System.Windows.Forms.Label
    Friend WithEvents Label_Revenue As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label_Budget As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TB_Movie_Country As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TB_Movie_Studio As System.Windows.Forms.TextBox
    Friend WithEvents TB_Movie_Overview As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TB_Movie_Language As System.Windows.Forms.TextBox
    Friend WithEvents TabControl_Cast As System.Windows.Forms.TabControl
    Friend WithEvents TabPage_Biography As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_Images As System.Windows.Forms.TabPage
    Friend WithEvents Label_Images_Page As System.Windows.Forms.Label
    Friend WithEvents Label_Images_Next As System.Windows.Forms.Label
    Friend WithEvents PB_Images_Next As System.Windows.Forms.PictureBox
    Friend WithEvents Label_Images_Prev As System.Windows.Forms.Label
    Friend WithEvents PB_Images_Prev As System.Windows.Forms.PictureBox
    Friend WithEvents PBAR_Images_01 As System.Windows.Forms.ProgressBar
    Friend WithEvents PB_Images_01 As System.Windows.Forms.PictureBox
    Friend WithEvents PB_Images_07 As System.Windows.Forms.PictureBox
    Friend WithEvents PBAR_Images_07 As System.Windows.Forms.ProgressBar
    Friend WithEvents PBAR_Images_12 As System.Windows.Forms.ProgressBar
    Friend WithEvents PB_Images_12 As System.Windows.Forms.PictureBox
    Friend WithEvents PBAR_Images_06 As System.Windows.Forms.ProgressBar
    Friend WithEvents PB_Images_06 As System.Windows.Forms.PictureBox
    Friend WithEvents PBAR_Images_11 As System.Windows.Forms.ProgressBar
    Friend WithEvents PB_Images_11 As System.Windows.Forms.PictureBox
    Friend WithEvents PBAR_Images_05 As System.Windows.Forms.ProgressBar
    Friend WithEvents PB_Images_05 As System.Windows.Forms.PictureBox
    Friend WithEvents PBAR_Images_10 As System.Windows.Forms.ProgressBar
    Friend WithEvents PB_Images_10 As System.Windows.Forms.PictureBox
    Friend WithEvents PBAR_Images_04 As System.Windows.Forms.ProgressBar
    Friend WithEvents PB_Images_04 As System.Windows.Forms.PictureBox
    Friend WithEvents PBAR_Images_09 As System.Windows.Forms.ProgressBar

#End Region

End Class
