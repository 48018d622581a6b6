' Starts the main window by preparing the program's data folders and database files, restoring the
' saved window size and position, and then loading the lists shown in the GUI. The load handler
' does this in a fixed order: program data and the admin check come first, then folders and XML
' files, then layout while the form is hidden, and then Show. Network work (proxy choice, update
' check, stats page) and data refreshes follow Show. Most behaviour is driven by config_Read keys,
' and PRG_Loading is cleared on both the early-exit path and the normal path.
Imports System.IO
Imports ICSharpCode.SharpZipLib.Zip
Imports System.Runtime.InteropServices

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Several steps later on depend on earlier ones, so the order here matters: paths built from
    ''' DAT_Path come after Init_PRG_Data, and the database object is created only after its file
    ''' has passed the missing/empty check.
    ''' </summary>
    Private Sub Form_Main_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Runs before anything reads DAT_Path, PRG_Name or PRG_Version below.
        Init_PRG_Data()

        'TMP Folder
        DAT_PathTemp = DAT_Path & "tempData\"

        ' A new, empty table is created on every load, so no entries carry over from an earlier
        ' run in the same process.
        PRV_DB_VideoHT = New Hashtable()

        Me.Text = PRG_Name
        Me.Cursor = Cursors.WaitCursor

        ' PRG_AdminRights is read right after this call. If it is False, the handler clears
        ' PRG_Loading, asks the application to exit and returns, so no folders or files are
        ' touched.
        Admin_Rights_Check()
        If PRG_AdminRights = False Then
            PRG_Loading = False
            Application.Exit()
            Exit Sub
        End If

        'Set the db paths
        DB_PATH = DAT_Path & "DB_Data\"
        ' Each folder is created only when absent, so repeated starts leave existing data in
        ' place.
        If IO.Directory.Exists(DB_PATH) = False Then IO.Directory.CreateDirectory(DB_PATH)
        If IO.Directory.Exists(DAT_Path & "BackupDB") = False Then IO.Directory.CreateDirectory(DAT_Path & "BackupDB")
        DB_PATH_Movies = DB_PATH & "moviesData\"
        DB_PATH_Actors = DB_PATH & "actorsData\"
        If IO.Directory.Exists(DB_PATH_Movies) = False Then IO.Directory.CreateDirectory(DB_PATH_Movies)
        If IO.Directory.Exists(DB_PATH_Actors) = False Then IO.Directory.CreateDirectory(DB_PATH_Actors)

        ' The recursive delete removes the whole temp tree and its contents. Any failure, such as
        ' a file still in use, is swallowed so that startup goes on with the old temp data left
        ' behind.
        Try
            'Clear the temp db path on start
            If IO.Directory.Exists(DB_PATH & "temp\") Then IO.Directory.Delete(DB_PATH & "temp\", True)
        Catch ex As Exception
        End Try

        DB_PATH_Images = DB_PATH & "images\"
        DB_PATH_Images_Poster = DB_PATH_Images & "posters\"
        DB_PATH_Images_Backdrop = DB_PATH_Images & "wallpapers\"
        DB_PATH_Images_Actor = DB_PATH_Images & "actors\"
        DB_PATH_Images_Youtube = DB_PATH_Images & "youtube\"
        If IO.Directory.Exists(DB_PATH_Images) = False Then IO.Directory.CreateDirectory(DB_PATH_Images)
        If IO.Directory.Exists(DB_PATH_Images_Poster) = False Then IO.Directory.CreateDirectory(DB_PATH_Images_Poster)
        If IO.Directory.Exists(DB_PATH_Images_Backdrop) = False Then IO.Directory.CreateDirectory(DB_PATH_Images_Backdrop)
        If IO.Directory.Exists(DB_PATH_Images_Actor) = False Then IO.Directory.CreateDirectory(DB_PATH_Images_Actor)
        If IO.Directory.Exists(DB_PATH_Images_Youtube) = False Then IO.Directory.CreateDirectory(DB_PATH_Images_Youtube)

        'Set the DB Files
        PRV_DBFile_Movies = DB_PATH & "MoviesDB.xml"
        ' Only the movies and categories files are checked and created below. The bloopers path is
        ' only stored here.
        PRV_DBFile_Categories = DB_PATH & "Categories.xml"
        PRV_DBFile_Bloopers = DB_PATH & "Bloopers.txt"

        'Check if the database file exist, else, create it
        If File.Exists(PRV_DBFile_Movies) = False Then
            ' A missing file and a zero-length file take the same path, so an empty file left over
            ' from an earlier run is treated as absent. FileLen runs only in the Else branch, once
            ' the file is known to exist.
            DB_SaveXML(True)
        Else
            If FileLen(PRV_DBFile_Movies) = 0 Then DB_SaveXML(True)
        End If
        If File.Exists(PRV_DBFile_Categories) = False Then
            DB_Categories_SaveXML(True)
        Else
            If FileLen(PRV_DBFile_Categories) = 0 Then DB_Categories_SaveXML(True)
        End If

        'Init the database
        PRV_DB_Movies = New Class_XMLDB(PRV_DBFile_Movies)

        'Just in case it take some time to load (if you don't reinstall the program, the skin don't show)
        PRG_UseSkin = False
        ' PRG_UseSkin is forced off before this call.
        setSkinBG()

        PB_Blank_Actor.Visible = False
        PictureBox_Star0.Visible = False
        PictureBox_Star1.Visible = False
        PictureBox_Star2.Visible = False

        Label_PRG_Title.Text = PRG_Name & " v" & PRG_Version

        ' The form stays hidden while fields are cleared and the layout is rearranged, and it is
        ' shown only once at the Show call further down.
        Me.Visible = False
        FRM_ClearFields()
        FRM_ClearAddMovie()

        TreeView_TV.Nodes.Clear()

        'Get the last screen size
        Dim f_Width As Integer
        Dim f_Height As Integer
        Try
            ' The two reads are joined with And, which does not short-circuit, so both keys are
            ' always read. Both must be non-empty to use the saved size, otherwise the default
            ' 930x685 is used.
            If config_Read("formW", "") <> "" And config_Read("formH", "") <> "" Then
                f_Width = Convert.ToInt32(config_Read("formW", ""))
                ' Convert.ToInt32 throws on text that is not a number, which jumps to the Catch
                ' and restores the default size.
                f_Height = Convert.ToInt32(config_Read("formH", ""))
                'Check resolution changes
                If f_Width > Screen.PrimaryScreen.WorkingArea.Width Or f_Height > Screen.PrimaryScreen.WorkingArea.Height Then
                    ' Each dimension is capped separately at the primary working area. For
                    ' example, a saved 1920x1080 on a 1366x728 area becomes 1366x728.
                    f_Width = Screen.PrimaryScreen.WorkingArea.Width
                    f_Height = Screen.PrimaryScreen.WorkingArea.Height
                End If
            Else
                f_Width = 930
                f_Height = 685
            End If
            If config_Read("formX", "") <> "" And config_Read("formY", "") <> "" Then
                Dim f_X As Integer
                Dim f_Y As Integer
                f_X = Convert.ToInt32(config_Read("formX", ""))
                f_Y = Convert.ToInt32(config_Read("formY", ""))
                'If the windows is minimized
                If f_X < 0 Then f_X = 0
                ' A negative saved coordinate, such as -32000 on a minimized window, is raised to
                ' 0 before the right and bottom checks run.
                If f_Y < 0 Then f_Y = 0
                'Check resolution changes
                If f_X > (Screen.PrimaryScreen.WorkingArea.Width - f_Width) Then f_X = Screen.PrimaryScreen.WorkingArea.Width - f_Width
                ' These checks keep the whole window on screen. For example, with width 930 on a
                ' 1366 working area, a saved X of 800 exceeds 436 and becomes 436. If a parse here
                ' fails, the Catch also resets the size, even when the saved size itself was
                ' valid.
                If f_Y > (Screen.PrimaryScreen.WorkingArea.Height - f_Height) Then f_Y = Screen.PrimaryScreen.WorkingArea.Height - f_Height
                ' Manual, so the saved position is not centered again when the window is shown.
                Me.StartPosition = FormStartPosition.Manual
                Me.Location = New Point(f_X, f_Y)
            End If
        Catch ex As Exception
            f_Width = 930
            f_Height = 685
        End Try

        ' Netbook mode is chosen for a working area under 700 pixels tall or when forceNetbookRes
        ' is "Y". It ignores the restored size and pins the form to a fixed 930x580.
        If (Screen.PrimaryScreen.WorkingArea.Height < 700) Or (config_Read("forceNetbookRes", "") = "Y") Then
            'The form will auto resize
            Me.MaximumSize = New Point(930, 580)
            Me.MinimumSize = New Point(930, 580)
            Me.Size = Me.MaximumSize

            ' The window was just resized, so its position is checked again so that the right and
            ' bottom edges stay inside the working area.
            If Me.Location.X > (Screen.PrimaryScreen.WorkingArea.Width - Me.Width) Then Me.Location = New Point(Screen.PrimaryScreen.WorkingArea.Width - Me.Width, Me.Location.Y)
            If Me.Location.Y > (Screen.PrimaryScreen.WorkingArea.Height - Me.Height) Then Me.Location = New Point(Me.Location.X, Screen.PrimaryScreen.WorkingArea.Height - Me.Height)

            'Hide some stuffs
            PB_RND_IMG_1.Visible = False
            ' Random images and the fanart rotate button are hidden to save space in the smaller
            ' window.
            PB_RND_IMG_2.Visible = False
            PB_RND_IMG_3.Visible = False
            PB_RND_IMG_4.Visible = False
            PB_Rotate_Fanart.Visible = False

            'Set tab c_tvshows.vb controls
            TabControl_Tv.Location = New Point(TabControl_Tv.Location.X, 5)
            TabControl_Tv.Size = New Point(550, 478)
            PB_Movie_Backdrop.Location = New Point(334, 327)
            PBAR_Screen.Location = New Point(337, 428)
            Label_EpOverview.Size = New Point(325, Label_EpOverview.Size.Height)
            Label_EpOverview.Location = New Point(Label_EpOverview.Location.X, PB_Movie_Backdrop.Location.Y)
            TB_Movie_Overview.Size = New Point(TB_Movie_Overview.Size.Width, 124)

            'Set tab Search controls
            Me.ListView_SearchMovie.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            Me.ListView_SearchMovie.Size = New Point(429, 139)
            Me.TB_SearchOverview.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            Me.TB_SearchOverview.Location = New Point(5, 175)
            Me.TB_SearchOverview.Size = New Point(TB_SearchOverview.Size.Width, 244)

            'Set TabCast controls
            Me.ListView_Cast.Anchor = AnchorStyles.Top
            Me.ListView_Cast.Size = New Point(ListView_Cast.Size.Width, 160)
            Me.TabControl_Cast.Size = New Point(TabControl_Cast.Size.Width, 275)
            Me.TabControl_Cast.Location = New Point(TabControl_Cast.Location.X, 171)

            'Set tab Images Controls
            PB_Images_01.Location = New Point(PB_Images_01.Location.X + 22, 0)
            ' The six image boxes of the first row are chained left to right with a 2-pixel gap,
            ' each placed from the one before it. So only the first box's position, shifted 22
            ' pixels right, sets where the grid starts.
            PB_Images_02.Location = New Point(PB_Images_01.Location.X + PB_Images_01.Size.Width + 2, 0)
            PB_Images_03.Location = New Point(PB_Images_02.Location.X + PB_Images_02.Size.Width + 2, 0)
            PB_Images_04.Location = New Point(PB_Images_03.Location.X + PB_Images_03.Size.Width + 2, 0)
            PB_Images_05.Location = New Point(PB_Images_04.Location.X + PB_Images_04.Size.Width + 2, 0)
            PB_Images_06.Location = New Point(PB_Images_05.Location.X + PB_Images_05.Size.Width + 2, 0)
            ' Each progress bar sits 2 pixels in from its box's left edge and 103 pixels below the
            ' first row's top.
            PBAR_Images_01.Location = New Point(PB_Images_01.Location.X + 2, PB_Images_01.Location.Y + 103)
            PBAR_Images_02.Location = New Point(PB_Images_02.Location.X + 2, PB_Images_01.Location.Y + 103)
            PBAR_Images_03.Location = New Point(PB_Images_03.Location.X + 2, PB_Images_01.Location.Y + 103)
            PBAR_Images_04.Location = New Point(PB_Images_04.Location.X + 2, PB_Images_01.Location.Y + 103)
            PBAR_Images_05.Location = New Point(PB_Images_05.Location.X + 2, PB_Images_01.Location.Y + 103)
            PBAR_Images_06.Location = New Point(PB_Images_06.Location.X + 2, PB_Images_01.Location.Y + 103)
            ' The second row reuses the first row's X positions and sits 116 pixels lower. Its
            ' progress bars are offset the same way from the second row's top.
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
            PB_Images_Prev.Location = New Point(0, 250)
            PB_Images_Next.Location = New Point(487, 250)
            ' The previous label is placed 3 pixels right of the previous button, and all three
            ' labels share the baseline Y of 270.
            Label_Images_Prev.Location = New Point(PB_Images_Prev.Location.X + PB_Images_Prev.Size.Width + 3, 270)
            Label_Images_Page.Location = New Point(Label_Images_Page.Location.X, 270)
            Label_Images_Next.Location = New Point(428, 270)

            'Set tabPosters controls
            PB_Posters_1.Location = New Point(PB_Posters_1.Location.X + 14, 0)
            PB_Posters_2.Location = New Point(PB_Posters_2.Location.X, 0)
            PB_Posters_3.Location = New Point(PB_Posters_3.Location.X - 12, 0)
            PBAR_Posters_1.Location = New Point(PB_Posters_1.Location.X + 2, PB_Posters_1.Location.Y + 198)
            PBAR_Posters_2.Location = New Point(PB_Posters_2.Location.X + 2, PB_Posters_2.Location.Y + 198)
            PBAR_Posters_3.Location = New Point(PB_Posters_3.Location.X + 2, PB_Posters_3.Location.Y + 198)
            PB_Posters_4.Location = New Point(PB_Posters_4.Location.X + 14, PB_Posters_1.Location.Y + PB_Posters_1.Size.Height + 1)
            PB_Posters_5.Location = New Point(PB_Posters_5.Location.X, PB_Posters_1.Location.Y + PB_Posters_1.Size.Height + 1)
            PB_Posters_6.Location = New Point(PB_Posters_6.Location.X - 12, PB_Posters_1.Location.Y + PB_Posters_1.Size.Height + 1)
            PBAR_Posters_4.Location = New Point(PB_Posters_4.Location.X + 2, PB_Posters_4.Location.Y + 198)
            PBAR_Posters_5.Location = New Point(PB_Posters_5.Location.X + 2, PB_Posters_5.Location.Y + 198)
            PBAR_Posters_6.Location = New Point(PB_Posters_6.Location.X + 2, PB_Posters_6.Location.Y + 198)
            PB_Posters_Prev.Location = New Point(1, PB_Posters_Prev.Location.Y)
            ' BringToFront keeps the navigation buttons and page label above the posters that have
            ' moved under them.
            PB_Posters_Prev.BringToFront()
            PB_Posters_Next.Location = New Point(505, PB_Posters_Next.Location.Y)
            PB_Posters_Next.BringToFront()
            Label_Posters_Page.Location = New Point(Label_Posters_Page.Location.X, Label_Posters_Page.Location.Y)
            Label_Posters_Page.BringToFront()
            Me.Label_Posters_Prev.Visible = False
            Me.Label_Posters_Next.Visible = False

            'Set tab Fanarts controls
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
            PB_Fanart_Prev.Location = New Point(1, PB_Fanart_Prev.Location.Y - 2)
            ' The borders make the navigation buttons visible where they overlap the fanart
            ' images.
            PB_Fanart_Prev.BorderStyle = BorderStyle.FixedSingle
            PB_Fanart_Prev.BringToFront()
            PB_Fanart_Next.Location = New Point(505, PB_Fanart_Next.Location.Y - 2)
            PB_Fanart_Next.BorderStyle = BorderStyle.FixedSingle
            PB_Fanart_Next.BringToFront()
            Label_Fanart_Page.Location = New Point(Label_Fanart_Page.Location.X, Label_Fanart_Page.Location.Y)
            Label_Fanart_Page.BringToFront()
            Me.Label_Fanart_Prev.Visible = False
            Me.Label_Fanart_Next.Visible = False

            'Set tab bloopers controls
            Me.Label_Bloopers_Disclaimer.Visible = False
            Me.Label_Bloopers_Indexed.Visible = False
            Me.Label_Line_Bloopers.Visible = False
            Me.ListView_Bloopers.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
            Me.ListView_Bloopers.Size = New Point(ListView_Bloopers.Size.Width, 158)

            ' Other code can check this flag to know the compact layout is active.
            PRG_NetbookMode = True
        Else
            ' Outside netbook mode, the restored or default size is used.
            Me.Size = New Point(f_Width, f_Height)
        End If

        'Check window position
        If Me.Location.X < 0 Then Me.Location = New Point(0, Me.Location.Y)
        ' This last clamp catches negative positions that can remain after the netbook adjustment,
        ' for example when the working area is narrower than 930.
        If Me.Location.Y < 0 Then Me.Location = New Point(Me.Location.X, 0)

        Label_Data_Line.Size = New Point(Label_Data_Line.Size.Width, 1)

        ' The window appears here while the wait cursor is still set, before the proxy check, data
        ' refreshes and update check.
        Me.Show()

        If config_Read("DEV_Youtube", "") = "Y" Then DEV_Youtube = True

        'Check the Proxy
        If config_Read("autoEnableProxy", "") = "Y" Then
            ' When auto-proxy is enabled, the proxy setting is saved as "Y" if the mirror request
            ' returns Nothing and as "N" if it returns anything else. init_Proxy then runs in
            ' every case, so it reads the setting that was just saved.
            If WEB_Get(DB_Mirror, False) Is Nothing Then
                config_Save("proxy", "Y", "", False)
            Else
                config_Save("proxy", "N", "", False)
            End If
        End If
        init_Proxy()

        'Last config before show GUI !
        Refresh_VideoList()
        ' The lists are refreshed in this order, and the category box is set to "Movies" only
        ' after Refresh_Categories has run.
        Refresh_MovieTree("", False)
        Refresh_Categories()
        Refresh_Location()

        CB_Category.Text = "Movies"

        'Backup database
        If config_Read("backupDB", "") <> "N" Then Backup_Database()

        'Fanart images
        Timer_Fanart.Interval = 60000
        ' As with the backup, only an explicit "N" turns random fanart off. Rotate_Fanart_Images
        ' is then called with True instead of False.
        If config_Read("randomFanart", "") <> "N" Then
            Rotate_Fanart_Images(False)
        Else
            Rotate_Fanart_Images(True)
        End If

        'Load some stuff
        WebBrowser_Bloopers.DocumentText = "<body style='margin: 0px 0px 0px 0px; background-color:#000000;'>" & "<br><br><br>" & "<p style='font-size:18px; color:#ffffff; font-family:Arial; text-align:center;'>Select a video</p></body>"

        ' The update check is also on by default, and the status line is cleared afterwards
        ' whether it ran or not.
        If config_Read("checkUpdate", "") <> "N" Then
            Update_Status("Checking software updates - please wait", False)

            'Check for software update
            WEB_CheckUpdate(True, Nothing)
        End If

        Update_Status("", False)
        Me.Cursor = Cursors.Default
        set_FormTitle()
        ' Loading is marked finished here, before the language prompt, the integrity check, the
        ' stats page and the donate check.
        PRG_Loading = False

        'Config check
        If config_Read("seriesLanguage", "") = "" Then
            DB_Language = "en"
            config_Save("seriesLanguage", "en", "", False)
            MessageBox.Show(PRG_Name & " supports multiple movies languages!" & vbNewLine & vbNewLine & "You can select your default language in the options.", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            DB_Language = config_Read("seriesLanguage", "")
        End If

        'Verify program integrity
        WEB_Verify_MD5_EXE()

        'WebBrowser: Stats
        Try : WebBrowser_Stats.Navigate(WEB_Generate_StatsURL()) : Catch ex As Exception : End Try

        GroupBox_Wait.Visible = False

        'Donate
        Try
            ' Donate_Check runs only when RS_Data is not Nothing and its Length is above 10 (for
            ' example 11). A smaller or missing database skips it, and errors are ignored.
            If PRV_DB_Movies.RS_Data Is Nothing = False Then
                If PRV_DB_Movies.RS_Data.Length > 10 Then
                    Donate_Check(0)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

End Class
