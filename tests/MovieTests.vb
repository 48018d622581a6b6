''' <summary>Searching online, and what the program shows of a movie: details, cast, posters, backdrops, trailer.</summary>
Public Class MovieTests

    <Fact>
    Public Sub A_search_lists_the_movies_found_online_with_overview_and_poster()
        ' When InProgram reports false for this test instance the test returns at once and passes
        ' without asserting anything, a guard every test in both classes starts with.
        If Not InProgram(Me) Then Return
        Dim my_Program As New TheProgram
        Dim my_Main As Form_Main = my_Program.Start()

        ' The query is upper case yet both lighthouse movies come back, so the online search must
        ' not depend on letter case.
        my_Main.TB_SearchMovie.Text = "LIGHTHOUSE"
        TheProgram.PressEnter(my_Main.TB_SearchMovie)
        ' Items(1) is the second hit, id 1002, so the overview and banner checked below belong to
        ' that movie and not to the first one.
        my_Main.ListView_SearchMovie.Items(1).Selected = True
        TheProgram.Click(my_Main.ListView_SearchMovie)

        ' The hits keep the order 1001 then 1002; SubItems(1) holds the title and SubItems(2) the
        ' release date as yyyy-MM-dd.
        Assert.Equal({"1001", "1002"}, my_Main.ListView_SearchMovie.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
        Assert.Equal("Lighthouse Keeper II: Low Tide", my_Main.ListView_SearchMovie.Items(1).SubItems(1).Text)
        Assert.Equal("2008-07-04", my_Main.ListView_SearchMovie.Items(1).SubItems(2).Text)
        Assert.StartsWith("The keeper's log books", my_Main.TB_SearchOverview.Text)
        ' The banner path is kept in Tag, and the file must already exist on disk, named after the
        ' movie id with the suffix p1 for its first poster.
        Assert.True(File.Exists(my_Main.PB_SearchBanner.Tag))
        Assert.EndsWith("1002-p1.jpg", my_Main.PB_SearchBanner.Tag)
    End Sub

    <Fact>
    Public Sub A_search_that_finds_nothing_asks_to_refine_it()
        If Not InProgram(Me) Then Return
        Dim my_Program As New TheProgram
        Dim my_Main As Form_Main = my_Program.Start()

        my_Main.TB_SearchMovie.Text = "no such film"
        ' Clicking PB_GetData starts the same search that pressing Enter in the search box does.
        TheProgram.Click(my_Main.PB_GetData)

        Assert.Equal(0, my_Main.ListView_SearchMovie.Items.Count)
        ' Exactly one message is recorded, and the empty list proves no stale hits are left
        ' behind.
        Assert.Equal({"Movie not found, please refine your search."}, my_Program.Messages)
    End Sub

    <Fact>
    Public Sub Selecting_a_movie_shows_its_details_rating_cast_poster_and_backdrop()
        If Not InProgram(Me) Then Return
        Dim my_Program As New TheProgram
        Dim my_Main As Form_Main = my_Program.Start()
        ' AddMovie takes a search word, the movie id and a category; SelectMovie then picks the
        ' stored movie by that id and fills the detail fields.
        my_Program.AddMovie("lighthouse", "1001", "Drama")

        my_Program.SelectMovie("1001")

        Assert.Equal("The Lighthouse Keeper", my_Main.TB_Movie_Title.Text)
        Assert.Equal("112 m.", my_Main.TB_Movie_Runtime.Text)
        Assert.Equal("Every light has a keeper.", my_Main.TB_Movie_Tagline.Text)
        ' The expected text is built with FormatNumber (no decimals, leading digit, no
        ' parentheses, locale grouping), so 12000000 becomes $12,000,000 under comma grouping and
        ' the check holds under any culture's separator.
        Assert.Equal("$" & FormatNumber(12000000, 0, TriState.True, TriState.False, TriState.UseDefault), my_Main.Label_Budget.Text)
        Assert.Equal("Petra Vance", my_Main.TB_Movie_Director.Text)
        Assert.Equal("Hugh Marlowe-Grant", my_Main.TB_Movie_Writer.Text)
        Assert.Equal("Drama, Mystery", my_Main.TB_Movie_Genre.Text)
        Assert.Equal("PG-13", my_Main.TB_Movie_PG.Text)
        Assert.Equal("7.4/10 (812 votes)", my_Main.TB_Movie_Votes.Text)
        ' With a 7.4 rating star 7 shows the full-star template image and star 8 the empty one;
        ' Assert.Same compares references, so the boxes must share the template images rather than
        ' copies.
        Assert.Same(my_Main.PictureBox_Star1.Image, my_Main.PB_Star_7.Image)
        Assert.Same(my_Main.PictureBox_Star0.Image, my_Main.PB_Star_8.Image)
        Assert.Equal({"Conall Rourke", "Siobhan Leary"}, my_Main.ListView_Cast.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
        Assert.EndsWith("1001-p1.jpg", my_Main.PB_Movie_Poster.Tag)
        Assert.EndsWith("1001-b1.jpg", my_Main.PB_Movie_Backdrop.Tag)
        ' Tag may hold a relative path, so GetFullPath resolves it before loading; the stored
        ' poster file is 500 by 750 pixels.
        Assert.Equal(New Size(500, 750), Image.FromFile(Path.GetFullPath(my_Main.PB_Movie_Poster.Tag)).Size)
    End Sub

    <Fact>
    Public Sub The_trailer_tab_shows_the_trailer_or_that_there_is_none()
        If Not InProgram(Me) Then Return
        Dim my_Program As New TheProgram
        Dim my_Main As Form_Main = my_Program.Start()
        my_Program.AddMovie("paper", "1003", "Family")
        my_Program.AddMovie("desert", "1004", "Science Fiction")

        my_Program.SelectMovie("1003")
        ' Movie 1003 has no budget, and the label shows $-- instead of a number.
        Assert.Equal("$--", my_Main.Label_Budget.Text)
        ' The trailer labels are read only after the Video tab is shown.
        TheProgram.ShowTab(my_Main.TabPage_Video)
        Assert.Equal("Paper Rockets", my_Main.Label_Video_Series.Text)
        Assert.Equal("Trailer URL: http://www.youtube.com/watch?v=prk1003cccc", my_Main.Label_Video_URL.Text)

        my_Program.SelectMovie("1004")
        ' The Video tab is still the selected one, so selecting 1004 refreshes it at once with the
        ' no-trailer text.
        Assert.Equal("no trailer available for Desert Frequencies", my_Main.Label_Video_Series.Text)
        TheProgram.ShowTab(my_Main.TabPage_Series)
        ' Movie 1004 has no poster, so the box is left with no image and an empty Tag.
        Assert.Null(my_Main.PB_Movie_Poster.Image)
        Assert.Equal("", my_Main.PB_Movie_Poster.Tag)
    End Sub

    <Fact>
    Public Sub Posters_and_backdrops_are_shown_six_a_page()
        If Not InProgram(Me) Then Return
        Dim my_Program As New TheProgram
        Dim my_Main As Form_Main = my_Program.Start()
        my_Program.AddMovie("lighthouse", "1001", "Drama")
        my_Program.SelectMovie("1001")

        TheProgram.ShowTab(my_Main.TabPage_Posters)
        ' Movie 1001 has 8 posters, six a page: page 1 shows p1 to p6 with box 6 visible, page 2
        ' shows p7 and p8 in boxes 1 and 2 and hides box 3.
        Assert.Equal("Page 1/2", my_Main.Label_Posters_Page.Text)
        Assert.True(my_Main.PB_Posters_6.Visible)
        TheProgram.Click(my_Main.PB_Posters_Next)
        Assert.Equal("Page 2/2", my_Main.Label_Posters_Page.Text)
        Assert.EndsWith("1001-p8.jpg", my_Main.PB_Posters_2.Tag)
        Assert.False(my_Main.PB_Posters_3.Visible)

        TheProgram.ShowTab(my_Main.TabPage_Fanart)
        Assert.Equal("Page 1/2", my_Main.Label_Fanart_Page.Text)
        ' Next is clicked twice with only 2 pages, and the label still reads 2/2, so Next stops on
        ' the last page without wrapping.
        TheProgram.Click(my_Main.PB_Fanart_Next)
        TheProgram.Click(my_Main.PB_Fanart_Next)
        Assert.Equal("Page 2/2", my_Main.Label_Fanart_Page.Text)
        ' Seven backdrops give 6 on page 1 and b7 alone on page 2, where box 2 is hidden; backdrop
        ' files are 1280 by 720.
        Assert.EndsWith("1001-b7.jpg", my_Main.PB_Fanart_1.Tag)
        Assert.False(my_Main.PB_Fanart_2.Visible)
        Assert.Equal(New Size(1280, 720), Image.FromFile(Path.GetFullPath(my_Main.PB_Fanart_1.Tag)).Size)
    End Sub

    <Fact>
    Public Sub Selecting_an_actor_shows_the_person_filmography_and_pictures()
        If Not InProgram(Me) Then Return
        Dim my_Program As New TheProgram
        Dim my_Main As Form_Main = my_Program.Start()
        my_Program.AddMovie("lighthouse", "1001", "Drama")
        my_Program.SelectMovie("1001")

        ' Index 0 is the first cast entry, Conall Rourke.
        my_Program.SelectActor(0)
        TheProgram.ShowTab(my_Main.TabPage_Images)

        Assert.Equal("1951-02-17", my_Main.TB_Actor_Birthday.Text)
        Assert.Equal("Galway, Ireland", my_Main.TB_Actor_Birthplace.Text)
        ' Each filmography row reads date, title, character and job, and the rows come in
        ' ascending date order.
        Assert.Equal({"2004-03-12|The Lighthouse Keeper|Tom Rourke|Actor", "2011-11-25|Paper Rockets|Principal Amos (voice)|Actor"},
                     my_Main.ListView_Filmography.Items.Cast(Of ListViewItem)().Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))))
        Assert.EndsWith("2001-p1.jpg", my_Main.PB_Cast_Actor.Tag)
        ' The actor has 14 images; since page 2 shows p14 in box 02 and hides box 03, a page holds
        ' 12, so page 2 carries p13 and p14.
        Assert.Equal("Page 1/2", my_Main.Label_Images_Page.Text)
        TheProgram.Click(my_Main.PB_Images_Next)
        Assert.Equal("Page 2/2", my_Main.Label_Images_Page.Text)
        Assert.EndsWith("2001-p14.jpg", my_Main.PB_Images_02.Tag)
        Assert.False(my_Main.PB_Images_03.Visible)
    End Sub

    <Fact>
    Public Sub A_left_click_on_a_picture_opens_it_full_size()
        If Not InProgram(Me) Then Return
        Dim my_Program As New TheProgram
        Dim my_Main As Form_Main = my_Program.Start()
        my_Program.AddMovie("lighthouse", "1001", "Drama")
        my_Program.SelectMovie("1001")
        ' Index 1 is Siobhan Leary, whose name becomes the title of the third viewer.
        my_Program.SelectActor(1)

        For Each my_Box As PictureBox In {my_Main.PB_Movie_Poster, my_Main.PB_Movie_Backdrop, my_Main.PB_Cast_Actor}
            TheProgram.Click(my_Box)
        Next

        ' Viewer windows are the open forms holding a single PictureBox, listed in the order the
        ' three clicks opened them.
        Dim my_Views = Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Controls.Count = 1 AndAlso TypeOf f.Controls(0) Is PictureBox).ToList()
        Assert.Equal({"The Lighthouse Keeper", "The Lighthouse Keeper", "Siobhan Leary"}, my_Views.Select(Function(f) f.Text))
        ' Each viewer shows the same file path as the box that was clicked.
        Assert.Equal({my_Main.PB_Movie_Poster.Tag, my_Main.PB_Movie_Backdrop.Tag, my_Main.PB_Cast_Actor.Tag}, my_Views.Select(Function(f) f.Controls(0).Tag))
        For Each my_View As Form In my_Views
            Dim my_Box As PictureBox = my_View.Controls(0)
            ' Only an image that fits the primary screen's working area must appear at its natural
            ' size; a larger one only has to stay inside the window.
            If my_Box.Image.Width <= Screen.PrimaryScreen.WorkingArea.Width AndAlso my_Box.Image.Height <= Screen.PrimaryScreen.WorkingArea.Height Then Assert.Equal(my_Box.Image.Size, my_Box.Size)
            Assert.True(my_View.ClientRectangle.Contains(my_Box.Bounds), my_View.ClientSize.ToString() & " " & my_Box.Bounds.ToString())
        Next
        ' A click on the picture inside a viewer closes and disposes that window.
        TheProgram.Click(my_Views(0).Controls(0))
        Assert.True(my_Views(0).IsDisposed)
    End Sub

    <Fact>
    Public Sub A_right_click_on_a_picture_opens_the_image_menu_whose_items_copy_it()
        If Not InProgram(Me) Then Return
        Dim my_Program As New TheProgram
        Dim my_Main As Form_Main = my_Program.Start()
        my_Program.AddMovie("lighthouse", "1001", "Drama")
        my_Program.SelectMovie("1001")
        TheProgram.ShowTab(my_Main.TabPage_Posters)

        TheProgram.Click(my_Main.PB_Posters_3, MouseButtons.Right)
        Assert.True(my_Main.CMS_Images.Visible)
        ' The right-clicked box is remembered in DAT_ImageMenu_Picture, and the menu items act on
        ' that box.
        Assert.Same(my_Main.PB_Posters_3, my_Main.DAT_ImageMenu_Picture)
        ' Copying the file puts the Tag path on the clipboard as text only, with no image.
        my_Main.TSM_Copy_Img_File.PerformClick()
        Assert.Equal(my_Main.PB_Posters_3.Tag, Clipboard.GetText())
        Assert.False(Clipboard.ContainsImage())
        my_Main.TSM_Copy_Img.PerformClick()
        Assert.True(Clipboard.ContainsImage())
        ' Copying the file first replaces the clipboard image, so the next check shows that the
        ' thumbnail item puts an image there by itself.
        my_Main.TSM_Copy_Img_File.PerformClick()
        my_Main.TSM_Copy_ImgTmb.PerformClick()
        Assert.True(Clipboard.ContainsImage())

        my_Main.TabControl_Tv.SelectedTab = my_Main.TabPage_Series
        my_Main.PB_Movie_Poster.Image = Nothing
        ' A poster box with no image opens CMS_NoImage instead of the image menu.
        TheProgram.Click(my_Main.PB_Movie_Poster, MouseButtons.Right)
        Assert.True(my_Main.CMS_NoImage.Visible)
    End Sub

End Class
