' Prepares the main movie database window on startup: it builds the data folder tree, makes sure
' the movie and category XML files exist before loading the movie database, and restores the saved
' window size and position within the current screen. On short screens, or when forced by a
' setting, it switches to a fixed compact layout and repositions many controls by hand. Only then
' is the form shown, and the online and tree steps follow: the proxy probe, the movie and category
' refresh, the update check, the backup and the fanart rotation. The loading flag is cleared near
' the end, and the language setting is filled in last.
Imports System.ComponentModel
Imports System.Threading
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization
Imports ICSharpCode.SharpZipLib.Zip
Imports System.Drawing.Imaging
Imports System.Xml.XPath

Partial Public Class Form_MovieDB
    Inherits System.Windows.Forms.Form

#Region "Form Load"

    ''' <summary>
    ''' Every path, file and layout value used later in the session is set here, so the order of the
    ''' steps matters. Config_Read is called with an empty default throughout, so an empty string
    ''' means "not set".
    ''' </summary>
    Private Sub Form_MovieDB_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Called before any program name or path below is read.
        Init_PRG_Data()
        ' Replaced with a new empty table on each load.
        PRV_DB_VideoHT = New Hashtable

        Me.Text = PRG_Name
        ' Shows the wait cursor for the whole load; it is reset to the default near the end, after
        ' the backup step.
        Me.Cursor = Cursors.WaitCursor
        ' Plain string concatenation with trailing backslashes, so DAT_Path must already end in a
        ' separator for these folder paths to be valid.
        DB_PATH = DAT_Path & "DB_Data\"
        If (Not Directory.Exists(DB_PATH)) Then Directory.CreateDirectory(DB_PATH)
        If (Not Directory.Exists(DAT_Path & "BackupDB")) Then Directory.CreateDirectory(DAT_Path & "BackupDB")
        DB_PATH_Movies = DB_PATH & "moviesData\"
        DB_PATH_Actors = DB_PATH & "actorsData\"
        If (Not Directory.Exists(DB_PATH_Movies)) Then Directory.CreateDirectory(DB_PATH_Movies)
        If (Not Directory.Exists(DB_PATH_Actors)) Then Directory.CreateDirectory(DB_PATH_Actors)
        ' Any error while deleting the leftover temp folder, such as a locked file, is swallowed
        ' so that startup carries on.
        Try
            'remove temp dir
            If Directory.Exists(DB_PATH & "temp\") Then Directory.Delete(DB_PATH & "temp\", True)
        Catch ex As Exception
        End Try
        ' The three image folders all sit under one images folder, which must be created first;
        ' the CreateDirectory calls below follow that order.
        DB_PATH_Images = DB_PATH & "images\"
        DB_PATH_Images_Poster = DB_PATH_Images & "posters\"
        DB_PATH_Images_Backdrop = DB_PATH_Images & "wallpapers\"
        DB_PATH_Images_Actor = DB_PATH_Images & "actors\"
        If (Not Directory.Exists(DB_PATH_Images)) Then Directory.CreateDirectory(DB_PATH_Images)
        If (Not Directory.Exists(DB_PATH_Images_Poster)) Then Directory.CreateDirectory(DB_PATH_Images_Poster)
        If (Not Directory.Exists(DB_PATH_Images_Backdrop)) Then Directory.CreateDirectory(DB_PATH_Images_Backdrop)
        If (Not Directory.Exists(DB_PATH_Images_Actor)) Then Directory.CreateDirectory(DB_PATH_Images_Actor)

        '--- DB files ---
        PRV_DBFile_Movies = DB_PATH & "MoviesDB.xml"
        ' If either database file is missing or zero bytes long, it is written out before
        ' Class_XMLDB opens the movies file.
        PRV_DBFile_Categories = DB_PATH & "Categories.xml"
        'check for MovieDB xml
        If (Not File.Exists(PRV_DBFile_Movies)) Then
            ' Also taken when the file exists but is empty, since FileLen returns 0 in that case.
            DB_SaveXML(True)
        ElseIf (FileLen(PRV_DBFile_Movies) = 0) Then
            DB_SaveXML(True)
        End If
        'check for categories xml
        If (Not File.Exists(PRV_DBFile_Categories)) Then
            ' Same missing-or-empty check as for the movies file, applied to the categories file.
            DB_Categories_SaveXML(True)
        ElseIf (FileLen(PRV_DBFile_Categories) = 0) Then
            DB_Categories_SaveXML(True)
        End If

        'load the xml db
        PRV_DB_Movies = New Class_XMLDB(PRV_DBFile_Movies)

        '---------------

        FRM_Background = Me.BackgroundImage
        ' The skin flag is cleared before setSkinBG runs, so the background is applied with
        ' skinning off.
        PRG_UseSkin = False
        setSkinBG()
        PB_Blank_Actor.Visible = False
        PictureBox_Star0.Visible = False
        PictureBox_Star1.Visible = False
        PictureBox_Star2.Visible = False
        '--- Set PRG title/version number ---
        Label_PRG_Title.Text = PRG_Name & " v" & PRG_Version
        ' The form stays hidden while the fields are cleared and resized; Me.Show further down
        ' makes it visible once the layout is final.
        Me.Visible = False
        FRM_ClearFields()
        FRM_ClearAddMovie()

        'Clear tree/browser data
        TreeView_TV.Nodes.Clear()
        '--- Load form data ---
        Dim frmW, frmH As Integer
        Dim frmX, frmY As Integer
        ' Convert.ToInt32 throws on a non-numeric stored value; the Catch then falls back to the
        ' default size, while the location stays whatever it was before the failure.
        Try
            'load data if available
            If (Config_Read("formW", "") <> "") And (Config_Read("formH", "") <> "") Then
                ' A saved size larger than the working area is capped to it. For example,
                ' 1920x1080 saved on a 1366x728 working area becomes 1366x728.
                frmW = Convert.ToInt32(Config_Read("formW", ""))
                frmH = Convert.ToInt32(Config_Read("formH", ""))
                'if screen resolution has changed
                If (frmW > Screen.PrimaryScreen.WorkingArea.Width) Or (frmH > Screen.PrimaryScreen.WorkingArea.Height) Then
                    frmW = Screen.PrimaryScreen.WorkingArea.Width
                    frmH = Screen.PrimaryScreen.WorkingArea.Height
                End If
            Else
                ' Default size, used when either saved dimension is missing.
                frmW = 930
                frmH = 685
            End If

            ' The location is applied only when both coordinates are stored. Each coordinate is
            ' clamped so that the whole form fits: with a working width of 1366, a width of 930
            ' and a saved X of 600, X becomes 1366-930=436.
            If (Config_Read("formX", "") <> "") And (Config_Read("formY", "") <> "") Then
                frmX = Convert.ToInt32(Config_Read("formX", ""))
                frmY = Convert.ToInt32(Config_Read("formY", ""))
                ' Negative values are clamped first, but the right and bottom clamps below can
                ' push them negative again if the default 930x685 is larger than the screen; the
                ' checks after the layout block catch that case.
                If (frmX < 0) Then frmX = 0
                If (frmY < 0) Then frmY = 0
                'check if form is off screen
                If (frmX > (Screen.PrimaryScreen.WorkingArea.Width - frmW)) Then
                    frmX = Screen.PrimaryScreen.WorkingArea.Width - frmW
                End If
                If (frmY > (Screen.PrimaryScreen.WorkingArea.Height - frmH)) Then
                    frmY = Screen.PrimaryScreen.WorkingArea.Height - frmH
                End If
                Me.Location = New System.Drawing.Point(frmX, frmY)
            End If
        Catch ex As Exception
            'screen size changed and form does not fit anymore
            frmW = 930
            frmH = 685
        End Try
        'check netbook mode
        If (Screen.PrimaryScreen.WorkingArea.Height < 700) Or (Config_Read("forceNetbookRes", "") = "Y") Then
            'netbook resolution
            Me.MaximumSize = New Point(930, 580)
            ' Minimum and maximum are both 930x580, so the compact form cannot be resized. This
            ' branch runs when the working height is under 700 or when forceNetbookRes is "Y".
            Me.MinimumSize = New Point(930, 580)
            ' After the size change the form may overhang the screen, so the lines below shift it
            ' left or up until its far edges meet the working area.
            Me.Size = Me.MaximumSize

            'reposition
            If (Me.Location.X > (Screen.PrimaryScreen.WorkingArea.Width - Me.Width)) Then
                Me.Location = New Point(Screen.PrimaryScreen.WorkingArea.Width - Me.Width, Me.Location.Y)
            End If
            If (Me.Location.Y > (Screen.PrimaryScreen.WorkingArea.Height - Me.Height)) Then
                Me.Location = New Point(Me.Location.X, Screen.PrimaryScreen.WorkingArea.Height - Me.Height)
            End If

            ' The random image boxes and the fanart rotate button are hidden in compact mode.
            PB_RND_IMG_1.Visible = False
            PB_RND_IMG_2.Visible = False
            PB_RND_IMG_3.Visible = False
            PB_RND_IMG_4.Visible = False
            PB_Rotate_Fanart.Visible = False

            ' The TV tab control is moved to the top and given a fixed 550x470 size to fit the
            ' 580-pixel form.
            TabControl_Tv.Location = New Point(TabControl_Tv.Location.X, 5)
            TabControl_Tv.Size = New Point(550, 470)

            PB_Movie_Backdrop.Location = New Point(334, 327)
            PBAR_Screen.Location = New Point(337, 428)

            Label_EpOverview.Size = New Point(325, Label_EpOverview.Size.Height)
            Label_EpOverview.Location = New Point(Label_EpOverview.Location.X, PB_Movie_Backdrop.Location.Y)

            'TB_Overview
            TB_Movie_Overview.Size = New Point(TB_Movie_Overview.Size.Width, 85)

            ListView_SearchSeries.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            ListView_SearchSeries.Size = New Point(429, 142)

            TB_SearchOverview.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            TB_SearchOverview.Location = New Point(5, 190)
            TB_SearchOverview.Size = New Point(TB_SearchOverview.Size.Width, 220)

            ListView_Cast.Anchor = AnchorStyles.Top
            ListView_Cast.Size = New Point(ListView_Cast.Size.Width, 160)
            TabControl_Cast.Size = New Point(TabControl_Cast.Size.Width, 275)
            TabControl_Cast.Location = New Point(TabControl_Cast.Location.X, 171)

            ' The image grid is rebuilt as two rows of six. Row one sits at Y=0, and each box
            ' starts 2 px right of the previous box's right edge. For example, if box 01 ends up
            ' at X=32 with a width of 80, box 02 lands at 114.
            PB_Images_01.Location = New Point(PB_Images_01.Location.X + 22, 0)
            PB_Images_02.Location = New Point(PB_Images_01.Location.X + PB_Images_01.Size.Width + 2, 0)
            PB_Images_03.Location = New Point(PB_Images_02.Location.X + PB_Images_02.Size.Width + 2, 0)
            PB_Images_04.Location = New Point(PB_Images_03.Location.X + PB_Images_03.Size.Width + 2, 0)
            PB_Images_05.Location = New Point(PB_Images_04.Location.X + PB_Images_04.Size.Width + 2, 0)
            PB_Images_06.Location = New Point(PB_Images_05.Location.X + PB_Images_05.Size.Width + 2, 0)

            ' Each progress bar sits 2 px in from its box and 103 px below the row top, so the
            ' bars rely on the boxes having been moved first.
            PBAR_Images_01.Location = New Point(PB_Images_01.Location.X + 2, PB_Images_01.Location.Y + 103)
            PBAR_Images_02.Location = New Point(PB_Images_02.Location.X + 2, PB_Images_01.Location.Y + 103)
            PBAR_Images_03.Location = New Point(PB_Images_03.Location.X + 2, PB_Images_01.Location.Y + 103)
            PBAR_Images_04.Location = New Point(PB_Images_04.Location.X + 2, PB_Images_01.Location.Y + 103)
            PBAR_Images_05.Location = New Point(PB_Images_05.Location.X + 2, PB_Images_01.Location.Y + 103)
            PBAR_Images_06.Location = New Point(PB_Images_06.Location.X + 2, PB_Images_01.Location.Y + 103)

            ' The second row reuses row one's X positions, 116 px lower.
            PB_Images_07.Location = New Point(PB_Images_01.Location.X, PB_Images_01.Location.Y + 116)
            PB_Images_08.Location = New Point(PB_Images_02.Location.X, PB_Images_01.Location.Y + 116)
            PB_Images_09.Location = New Point(PB_Images_03.Location.X, PB_Images_01.Location.Y + 116)
            PB_Images_10.Location = New Point(PB_Images_04.Location.X, PB_Images_01.Location.Y + 116)
            PB_Images_11.Location = New Point(PB_Images_05.Location.X, PB_Images_01.Location.Y + 116)
            PB_Images_12.Location = New Point(PB_Images_06.Location.X, PB_Images_01.Location.Y + 116)

            PBAR_Images_07.Location = New Point(PB_Images_07.Location.X + 2, PB_Images_07.Location.Y + 103)
            PBAR_Images_08.Location = New Point(PB_Images_08.Location.X + 2, PB_Images_07.Location.Y + 103)
            PBAR_Images_09.Location = New Point(PB_Images_09.Location.X + 2, PB_Images_07.Location.Y + 103)
            PBAR_Images_10.Location = New Point(PB_Images_10.Location.X + 2, PB_Images_07.Location.Y + 103)
            PBAR_Images_11.Location = New Point(PB_Images_11.Location.X + 2, PB_Images_07.Location.Y + 103)
            PBAR_Images_12.Location = New Point(PB_Images_12.Location.X + 2, PB_Images_07.Location.Y + 103)

            ' The page navigation for images is pinned to Y=250 for the buttons and Y=262 for the
            ' labels.
            PB_Images_Prev.Location = New Point(0, 250)
            PB_Images_Next.Location = New Point(487, 250)
            Label_Images_Prev.Location = New Point(PB_Images_Prev.Location.X + PB_Images_Prev.Size.Width + 3, 262)
            Label_Images_Page.Location = New Point(Label_Images_Page.Location.X, 262)
            Label_Images_Next.Location = New Point(428, 262)

            ' The poster grid is three columns, nudged +14, 0 and -12 px horizontally; the second
            ' row starts 1 px below the first row's height.
            PB_Posters_1.Location = New Point(PB_Posters_1.Location.X + 14, 0)
            PB_Posters_2.Location = New Point(PB_Posters_2.Location.X, 0)
            PB_Posters_3.Location = New Point(PB_Posters_3.Location.X - 12, 0)

            ' Poster progress bars sit 198 px below the top of each poster box.
            PBAR_Posters_1.Location = New Point(PB_Posters_1.Location.X + 2, PB_Posters_1.Location.Y + 198)
            PBAR_Posters_2.Location = New Point(PB_Posters_2.Location.X + 2, PB_Posters_2.Location.Y + 198)
            PBAR_Posters_3.Location = New Point(PB_Posters_3.Location.X + 2, PB_Posters_3.Location.Y + 198)

            PB_Posters_4.Location = New Point(PB_Posters_4.Location.X + 14, PB_Posters_1.Location.Y + PB_Posters_1.Size.Height + 1)
            PB_Posters_5.Location = New Point(PB_Posters_5.Location.X, PB_Posters_1.Location.Y + PB_Posters_1.Size.Height + 1)
            PB_Posters_6.Location = New Point(PB_Posters_6.Location.X - 12, PB_Posters_1.Location.Y + PB_Posters_1.Size.Height + 1)

            PBAR_Posters_4.Location = New Point(PB_Posters_4.Location.X + 2, PB_Posters_4.Location.Y + 198)
            PBAR_Posters_5.Location = New Point(PB_Posters_5.Location.X + 2, PB_Posters_5.Location.Y + 198)
            PBAR_Posters_6.Location = New Point(PB_Posters_6.Location.X + 2, PB_Posters_6.Location.Y + 198)

            ' The arrows are pinned to X=1 and X=505 and brought to the front so that the moved
            ' poster boxes do not cover them.
            PB_Posters_Prev.Location = New Point(1, PB_Posters_Prev.Location.Y)
            PB_Posters_Prev.BringToFront()
            PB_Posters_Next.Location = New Point(505, PB_Posters_Next.Location.Y)
            PB_Posters_Next.BringToFront()

            ' In this layout the page label alone shows navigation, 8 px lower; the text prev/next
            ' labels are hidden.
            Label_Posters_Page.Location = New Point(Label_Posters_Page.Location.X, Label_Posters_Page.Location.Y + 8)
            Label_Posters_Page.BringToFront()
            Label_Posters_Prev.Visible = False
            Label_Posters_Next.Visible = False

            ' The fanart grid is two columns by three rows, and each row is stacked 1 px below the
            ' height of the row above it.
            PB_Fanart_1.Location = New Point(PB_Fanart_1.Location.X + 5, 0)
            PB_Fanart_2.Location = New Point(PB_Fanart_2.Location.X - 5, 0)

            PBAR_Fanart_1.Location = New Point(PB_Fanart_1.Location.X + 2, PB_Fanart_1.Location.Y + 130)
            PBAR_Fanart_2.Location = New Point(PB_Fanart_2.Location.X + 2, PB_Fanart_2.Location.Y + 130)

            PB_Fanart_3.Location = New Point(PB_Fanart_1.Location.X, PB_Fanart_1.Location.Y + PB_Fanart_1.Size.Height + 1)
            PB_Fanart_4.Location = New Point(PB_Fanart_2.Location.X, PB_Fanart_1.Location.Y + PB_Fanart_1.Size.Height + 1)

            PBAR_Fanart_3.Location = New Point(PB_Fanart_3.Location.X + 2, PB_Fanart_3.Location.Y + 130)
            PBAR_Fanart_4.Location = New Point(PB_Fanart_4.Location.X + 2, PB_Fanart_4.Location.Y + 130)

            PB_Fanart_5.Location = New Point(PB_Fanart_1.Location.X, PB_Fanart_3.Location.Y + PB_Fanart_3.Size.Height + 1)
            PB_Fanart_6.Location = New Point(PB_Fanart_2.Location.X, PB_Fanart_3.Location.Y + PB_Fanart_3.Size.Height + 1)

            PBAR_Fanart_5.Location = New Point(PB_Fanart_5.Location.X + 2, PB_Fanart_5.Location.Y + 130)
            PBAR_Fanart_6.Location = New Point(PB_Fanart_6.Location.X + 2, PB_Fanart_6.Location.Y + 130)

            ' The fanart arrows get a single border and are brought to the front, like the poster
            ' arrows.
            PB_Fanart_Prev.Location = New Point(1, PB_Fanart_Prev.Location.Y)
            PB_Fanart_Prev.BorderStyle = BorderStyle.FixedSingle
            PB_Fanart_Prev.BringToFront()
            PB_Fanart_Next.Location = New Point(505, PB_Fanart_Next.Location.Y)
            PB_Fanart_Next.BorderStyle = BorderStyle.FixedSingle
            PB_Fanart_Next.BringToFront()

            Label_Fanart_Page.Location = New Point(Label_Fanart_Page.Location.X, Label_Fanart_Page.Location.Y + 8)
            Label_Fanart_Page.BringToFront()
            Label_Fanart_Prev.Visible = False
            Label_Fanart_Next.Visible = False

            ' This flag is set only in this branch; the normal-size path leaves it as it was.
            PRG_NetbookMode = True

        Else
            'resize form
            Me.Size = New Point(frmW, frmH)
        End If

        ' Final guard so that the form never starts off the top or left edge, including the
        ' negative case from the clamps above.
        If (Me.Location.X < 0) Then Me.Location = New Point(0, Me.Location.Y)
        If (Me.Location.Y < 0) Then Me.Location = New Point(Me.Location.X, 0)

        ' The data divider label is forced to a 1 px high line.
        Label_Data_Line.Size = New Point(Label_Data_Line.Size.Width, 1)


        '-------------------

        Me.Show()

        'check proxy config
        If (Config_Read("autoEnableProxy", "") = "Y") Then
            ' WEB_Get returning Nothing on the database mirror counts as a failed connection, so
            ' the proxy setting is saved as "Y"; any response saves "N".
            If (WEB_Get(DB_Mirror, False) Is Nothing) Then
                'connection failed, enable the internet download proxy
                Config_Save("proxy", "Y", "", False)
            Else
                Config_Save("proxy", "N", "", False)
            End If
        End If

        ' Runs after the probe, so the proxy value just saved is already stored when it is called.
        init_Proxy()

        '----- Refresh Movies -----
        Refresh_MovieTree("", False)
        '----- Refresh Categories -----
        Refresh_Categories()
        ' The category and location lists are refreshed after the movie tree, and the category box
        ' is then set to "Movies".
        Refresh_Location()

        'select movies category by default
        CB_Category.Text = "Movies"

        '----- Check for updates -----
        If (Config_Read("checkUpdate", "") <> "N") Then
            ' The update check runs unless it is explicitly turned off with "N"; a missing setting
            ' counts as on.
            Update_Status("Checking software updates - please wait")
            WEB_CheckUpdate(True, Nothing)
        End If

        '----- Create backup -----
        If (Config_Read("backupDB", "") <> "N") Then Backup_Database()

        ' The status text and the cursor are cleared only after the update check and the backup
        ' have finished.
        Update_Status("")
        Me.Cursor = Cursors.Default

        '----- Set Loading to false & start fanart timer -----
        Timer_Fanart.Interval = 60000
        ' The fanart timer interval is 60000 ms, one minute. Rotate_Fanart_Images gets False
        ' unless randomFanart is "N", in which case it gets True.
        If (Config_Read("randomFanart", "") <> "N") Then
            Rotate_Fanart_Images(False)
        Else
            Rotate_Fanart_Images(True)
        End If

        If Config_Read("showAssemblyVersion", "") = "Y" Then
            ' Appends the assembly's product version to the window title when showAssemblyVersion
            ' is "Y".
            Me.Text = Me.Text & " " & System.Windows.Forms.Application.ProductVersion
        End If

        ' The loading flag is cleared only after the layout, the tree refresh, the backup and the
        ' fanart setup are done.
        PRG_Loading = False

        '----- Set empty language to en -----
        If (Config_Read("seriesLanguage", "") = "") Then
            ' An empty language falls back to "en" and is saved right away, so the information
            ' message appears only on the first run; later loads take the Else branch.
            DB_Language = "en"
            Config_Save("seriesLanguage", "en", "", False)
            MessageBox.Show(PRG_Name & " supports multiple movies languages!" & vbNewLine & vbNewLine & "You can select your default language in the options.", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' A stored language is used exactly as saved.
            DB_Language = Config_Read("seriesLanguage", "")
        End If
    End Sub

#End Region


End Class
