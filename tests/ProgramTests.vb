Imports System.IO.Compression

''' <summary>Start and close, settings, the log, backups and the program's own windows.</summary>
Public Class ProgramTests

    <Fact>
    Public Sub Starts_on_an_empty_catalogue_with_the_default_categories_and_a_backup()
        If Not InProgram(Me) Then Return
        Dim my_Program As New TheProgram
        Dim my_Main As Form_Main = my_Program.Start()

        Assert.True(my_Main.Visible)
        ' The tab control must lie to the right of the filter box, or the failure message reports
        ' a rescaled window.
        Assert.True(my_Main.TabControl_Tv.Left >= my_Main.TB_Filter.Right, "the window was rescaled")
        Assert.Equal(0, my_Main.TreeView_TV.Nodes.Count)
        Assert.Contains("Science Fiction", my_Main.CB_Category.Items.Cast(Of String)())
        ' The internal category marker is kept out of the category list shown to the user.
        Assert.DoesNotContain("[INTERNAL_USE_DO_NOT_MODIFY]", my_Main.CB_Category.Items.Cast(Of String)())
        Assert.Empty(my_Program.SavedMovies())
        Assert.StartsWith("Free MovieDB (0 movies / DB size [", my_Main.Text)
        ' Single fails unless a start with default settings leaves exactly one backup archive,
        ' whose two entries are sorted before the compare.
        Dim my_Backup As String = Directory.GetFiles(Path.Combine(my_Program.Folder, "BackupDB")).Single()
        Using my_Zip As ZipArchive = ZipFile.OpenRead(my_Backup)
            Assert.Equal({"Categories.xml", "MoviesDB.xml"}, my_Zip.Entries.Select(Function(e) e.FullName).OrderBy(Function(n) n))
        End Using
    End Sub

    <Fact>
    Public Sub Closing_saves_the_window_geometry_that_the_next_start_restores()
        If Not InProgram(Me) Then Return
        Dim my_Program As New TheProgram
        ' The setting is written before Start, so neither start makes a backup, as checked at the
        ' end.
        my_Program.Settings("backupDB") = "N"
        Dim my_Main As Form_Main = my_Program.Start()

        my_Main.Size = New Size(1000, 720)
        my_Main.Location = New Point(30, 40)
        ' Restart closes the window, which saves its size and location, then starts again and
        ' returns the new main form.
        my_Main = my_Program.Restart()

        Assert.Equal(New Size(1000, 720), my_Main.Size)
        Assert.Equal(New Point(30, 40), my_Main.Location)
        Assert.False(Directory.EnumerateFiles(Path.Combine(my_Program.Folder, "BackupDB")).Any())
    End Sub

    <Fact>
    Public Sub A_download_that_fails_is_shown_and_logged()
        If Not InProgram(Me) Then Return
        Dim my_Program As New TheProgram
        Dim my_Main As Form_Main = my_Program.Start()
        ' With the server stopped the search request fails.
        my_Program.Server.Stop()

        my_Main.TB_SearchMovie.Text = "paper"
        TheProgram.Click(my_Main.PB_GetData)

        ' The message shows the request URL with <APIKEY> in place of the key, which appears as
        ' YOUR_TMDB_API_KEY in the real request checked further down.
        Assert.StartsWith("Error connecting to [http://api.themoviedb.org/2.1/Movie.search/en/xml/<APIKEY>/paper]", my_Program.Messages(0))
        Dim my_Log As String = File.ReadAllLines(Path.Combine(my_Program.Folder, "FreeMovieDB.log")).Last()
        ' The last log line starts with a timestamp, the level ERROR and the name of the failing
        ' routine in brackets.
        Assert.Matches("^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d ERROR \[WEB_Get\] \[", my_Log)
    End Sub

    <Fact>
    Public Sub Options_saved_in_the_options_window_are_what_the_program_then_uses()
        If Not InProgram(Me) Then Return
        Dim my_Program As New TheProgram
        my_Program.Settings("proxy") = "N"
        Dim my_Main As Form_Main = my_Program.Start()

        TheProgram.Click(my_Main.PB_Config)
        ' The config window is the default form instance that the click showed.
        Dim my_Config As Form_Config = Free_MovieDB.My.MyProject.Forms.Form_Config
        Assert.False(my_Config.CK_Proxy.Checked)
        Assert.True(my_Config.CK_BackupDB.Checked)
        Assert.Equal(my_Program.Settings("proxyAddress"), my_Config.TB_ProxyAddress.Text)
        my_Config.CK_Proxy.Checked = True
        my_Config.CB_Language.Text = "de"
        my_Config.CK_RandomFanart.Checked = False
        my_Config.Button_Save.PerformClick()
        ' DoEvents lets the window's hiding after Save be processed before it is checked.
        Application.DoEvents()

        Assert.False(my_Config.Visible)
        ' An unchecked box is stored as N and read back through Config_Read.
        Assert.Equal("N", Config_Read("randomFanart", ""))
        my_Main.TB_SearchMovie.Text = "paper"
        TheProgram.PressEnter(my_Main.TB_SearchMovie)
        Assert.Equal("1003", my_Main.ListView_SearchMovie.Items(0).Text)
        ' The language saved as de now takes the language place in the search URL.
        Assert.Contains("http://api.themoviedb.org/2.1/Movie.search/de/xml/YOUR_TMDB_API_KEY/paper", my_Program.Server.Requests)
    End Sub

    <Fact>
    Public Sub A_new_version_is_offered_at_start_and_downloaded_into_the_program_folder()
        If Not InProgram(Me) Then Return
        Dim my_Program As New TheProgram
        my_Program.Settings("checkUpdate") = "Y"
        my_Program.Start()

        Dim my_Window As Form_VerDwl = Application.OpenForms.OfType(Of Form_VerDwl)().Single()
        ' The offered version 0.01b is newer than the v0.00b in the about window below.
        Assert.Equal("New version available: 0.01b", my_Window.Label_NewVer.Text)
        my_Window.Button_Dwl.PerformClick()

        ' The download writes FreeMovieDB_ plus the version as a zip into the program folder.
        Assert.Equal("ZIP saved in the program directory", my_Window.Label_NewVer.Text)
        Using my_Zip As ZipArchive = ZipFile.OpenRead(Path.Combine(my_Program.Folder, "FreeMovieDB_0.01b.zip"))
            Assert.Equal("FreeMovieDB 0.01b.txt", my_Zip.Entries.Single().FullName)
        End Using
    End Sub

    <Fact>
    Public Sub The_about_window_opens_and_a_donation_that_was_not_made_is_not_registered()
        If Not InProgram(Me) Then Return
        Dim my_Program As New TheProgram
        Dim my_Main As Form_Main = my_Program.Start()

        TheProgram.Click(my_Main.PB_About)
        Dim my_About As Form_About = Application.OpenForms.OfType(Of Form_About)().Single()
        Assert.Equal("Free MovieDB v0.00b", my_About.Label_Title.Text)
        my_About.Close()
        Application.DoEvents()
        TheProgram.Click(my_Main.PB_Donate)
        Dim my_Donate As Form_Donate = Application.OpenForms.OfType(Of Form_Donate)().Single()
        ' After Close and DoEvents the about window is gone, leaving only the main and donation
        ' windows open.
        Assert.Equal(New Form() {my_Main, my_Donate}, Application.OpenForms.Cast(Of Form)())
        Assert.False(my_Donate.Button_Close.Enabled)
        my_Donate.TextBox_EMail.Text = "fan@example.org"
        my_Donate.TextBox_PayPalID.Text = "4TX12345"
        my_Donate.Button_Donate.PerformClick()

        ' No matching donation is found, so the flag stays False and the donate button stays
        ' visible.
        Assert.StartsWith("There isn't a donation made by fan@example.org", my_Program.Messages.Single())
        Assert.False(PRG_Donate)
        Assert.True(my_Main.PB_Donate.Visible)
        ' What an accepted registration does (the billing stand-in never accepts one).
        PRG_Donate = True
        my_Main.Donate_Set()
        Assert.False(my_Main.PB_Donate.Visible)
    End Sub

    <Fact>
    Public Sub Scanning_a_folder_searches_online_for_each_video_file()
        If Not InProgram(Me) Then Return
        Dim my_Program As New TheProgram
        Dim my_Main As Form_Main = my_Program.Start()
        Dim my_Videos As String = Path.Combine(my_Program.Folder, "tempData", "videos")
        Directory.CreateDirectory(Path.Combine(my_Videos, "sub"))
        File.WriteAllText(Path.Combine(my_Videos, "Paper.Rockets.2011.avi"), "")
        File.WriteAllText(Path.Combine(my_Videos, "sub", "desert_frequencies.MKV"), "")
        File.WriteAllText(Path.Combine(my_Videos, "paper rockets.txt"), "")
        my_Main.FolderBrowserDialog_Movie.SelectedPath = my_Videos

        TheProgram.Click(my_Main.PB_ScanDir)

        Assert.Equal("Total files found: 3" & vbNewLine & vbNewLine & "Are you sure do you want to continue?", my_Program.Messages.Single())
        Assert.Equal({"1003", "1004"}, my_Main.ListView_SearchMovie.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).OrderBy(Function(t) t))
    End Sub

End Class
