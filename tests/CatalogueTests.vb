''' <summary>The catalogue: adding, moving, deleting, updating and marking movies, and the tree filter.</summary>
Public Class CatalogueTests

    <Fact>
    Public Sub A_movie_found_online_is_added_under_its_category_and_is_there_after_a_restart()
        ' As in every test, InProgram returns False in the test runner after the test has run and
        ' passed in a process of its own.
        If Not InProgram(Me) Then Return
        Dim my_Program As New TheProgram
        Dim my_Main As Form_Main = my_Program.Start()

        ' AddMovie searches the online tab for "lighthouse", selects the result with id 1001 and
        ' adds it under the Drama category.
        my_Program.AddMovie("lighthouse", "1001", "Drama")

        ' SavedMovies reads DB_Data/MoviesDB.xml and leaves out the [INTERNAL_USE] entry, so only
        ' movies the user added are counted.
        Assert.Equal("Drama", my_Program.SavedMovies()("1001"))
        Assert.Equal("Drama", my_Program.MovieNode("1001").Parent.Name)
        my_Main = my_Program.Restart()
        Assert.Equal("The Lighthouse Keeper", my_Program.MovieNode("1001").Text)
        ' A newly added movie has not been marked as watched, so after the restart its node must
        ' show the ToWatch icon.
        Assert.Equal("ToWatch", my_Program.MovieNode("1001").ImageKey)
        Assert.StartsWith("Free MovieDB (1 movies", my_Main.Text)
    End Sub

    <Fact>
    Public Sub Deleting_a_movie_and_changing_its_category_are_saved()
        If Not InProgram(Me) Then Return
        Dim my_Program As New TheProgram
        Dim my_Main As Form_Main = my_Program.Start()
        my_Program.AddMovie("lighthouse", "1001", "Drama")
        my_Program.AddMovie("paper", "1003", "Family")

        ' The right click opens the movie's menu; choosing Comedy in its combo box moves movie
        ' 1003, and Delete removes movie 1001, which is the node that was right-clicked last.
        my_Program.RightClickMovie("1003")
        my_Main.TSCB_Movie.SelectedItem = "Comedy"
        my_Program.RightClickMovie("1001")
        my_Main.TSM_Del_Movie.PerformClick()

        Assert.Equal(New Dictionary(Of String, String) From {{"1003", "Comedy"}}, my_Program.SavedMovies())
        my_Main = my_Program.Restart()
        Assert.Null(my_Program.MovieNode("1001"))
        Assert.Equal("Comedy", my_Program.MovieNode("1003").Parent.Name)
        ' Once its only movie is deleted, the Drama category node must not be rebuilt when the
        ' program starts again.
        Assert.Null(my_Main.TreeView_TV.Nodes("Drama"))
    End Sub

    <Fact>
    Public Sub A_category_name_with_an_apostrophe_is_saved_with_its_movie()
        If Not InProgram(Me) Then Return
        Dim my_Program As New TheProgram
        my_Program.Start()

        ' Messages collects the text of every message box, so an empty list shows that saving the
        ' quoted category raised no error box.
        my_Program.AddMovie("paper", "1003", "Director's Cut")

        Assert.Empty(my_Program.Messages)
        Dim my_Main As Form_Main = my_Program.Restart()
        ' The apostrophe is stored as a backtick, and the category comes back under that spelling
        ' both in the list and as the node's parent.
        Assert.Contains("Director`s Cut", my_Main.CB_Category.Items.Cast(Of String)())
        Assert.Equal("Director`s Cut", my_Program.MovieNode("1003").Parent.Name)
    End Sub

    <Fact>
    Public Sub Watched_and_location_are_saved_for_the_selected_movie()
        If Not InProgram(Me) Then Return
        Dim my_Program As New TheProgram
        Dim my_Main As Form_Main = my_Program.Start()
        my_Program.AddMovie("lighthouse", "1001", "Drama")
        my_Program.SelectMovie("1001")

        ' Checking Watched changes the node's icon at once; the location typed in the box is saved
        ' only by the click on PB_Location.
        TheProgram.Click(my_Main.CK_Watched)
        my_Main.CB_Movie_Location.Text = "Shelf 3"
        TheProgram.Click(my_Main.PB_Location)

        Assert.Equal("Watched", my_Program.MovieNode("1001").ImageKey)
        my_Main = my_Program.Restart()
        Assert.Equal("Watched", my_Program.MovieNode("1001").ImageKey)
        Assert.Contains("Shelf 3", my_Main.CB_Movie_Location.Items.Cast(Of String)())
        my_Program.SelectMovie("1001")
        Assert.True(my_Main.CK_Watched.Checked)
        Assert.Equal("Shelf 3", my_Main.CB_Movie_Location.Text)
    End Sub

    <Fact>
    Public Sub Updating_a_movie_or_all_movies_takes_the_online_data_again()
        If Not InProgram(Me) Then Return
        Dim my_Program As New TheProgram
        Dim my_Main As Form_Main = my_Program.Start()
        my_Program.AddMovie("lighthouse", "1001", "Drama")
        my_Program.AddMovie("paper", "1003", "Family")
        ' The server loads test-catalogue.xml for every request, so once it is saved the changed
        ' titles are what any further update receives.
        my_Program.Catalogue.<movie>.First(Function(m) m.@id = "1001").@name = "The Lighthouse Keeper - Extended"
        my_Program.Catalogue.<movie>.First(Function(m) m.@id = "1003").@name = "Paper Rockets Remastered"
        my_Program.Catalogue.Save(Path.Combine(my_Program.Folder, "test-catalogue.xml"))

        ' Updating a single movie from its menu must fetch only that movie, so movie 1003 keeps
        ' its old title until Update all runs.
        my_Program.RightClickMovie("1001")
        my_Main.TSM_Upd_Movie.PerformClick()
        Assert.Equal("The Lighthouse Keeper - Extended", my_Program.MovieNode("1001").Text)
        Assert.Equal("Paper Rockets", my_Program.MovieNode("1003").Text)

        TheProgram.Click(my_Main.PB_UpdateAll)
        Assert.Equal("Paper Rockets Remastered", my_Program.MovieNode("1003").Text)
        ' Updating all movies replaces their online data but must leave the category each movie
        ' was filed under as it was.
        Assert.Equal("Drama", my_Program.MovieNode("1001").Parent.Name)
        Assert.Equal("Family", my_Program.SavedMovies()("1003"))
    End Sub

    <Fact>
    Public Sub Compacting_removes_the_images_of_movies_no_longer_in_the_catalogue()
        If Not InProgram(Me) Then Return
        Dim my_Program As New TheProgram
        Dim my_Main As Form_Main = my_Program.Start()
        my_Program.AddMovie("lighthouse", "1001", "Drama")
        my_Program.AddMovie("paper", "1003", "Family")
        ' Selecting a movie downloads its pictures into DB_Data/images/posters/<id>, so both
        ' movies have an image folder before 1003 is deleted.
        For Each my_ID As String In {"1001", "1003"}
            my_Program.SelectMovie(my_ID)
        Next
        my_Program.RightClickMovie("1003")
        my_Main.TSM_Del_Movie.PerformClick()

        ' Compacting must delete the folder of the deleted movie, keep the folder of the one still
        ' in the catalogue and report the removal in a message box.
        TheProgram.Click(my_Main.PB_CompactDB)

        Dim my_Posters As String = Path.Combine(my_Program.Folder, "DB_Data", "images", "posters")
        Assert.True(Directory.Exists(Path.Combine(my_Posters, "1001")))
        Assert.False(Directory.Exists(Path.Combine(my_Posters, "1003")))
        Assert.Contains("Removed 2 images", my_Program.Messages)
    End Sub

    <Fact>
    Public Sub The_tree_filter_highlights_again_after_a_clear_and_closing_then_saves_the_tree_state()
        If Not InProgram(Me) Then Return
        Dim my_Program As New TheProgram
        Dim my_Main As Form_Main = my_Program.Start()
        my_Program.AddMovie("lighthouse", "1001", "Drama")
        my_Program.AddMovie("paper", "1003", "Family")

        ' The filter paints matching nodes gold; this checks that a search after Clear highlights
        ' again and does not find the old results still in place.
        my_Main.TB_Filter.Text = "keeper"
        TheProgram.Click(my_Main.PB_Search_Movie)
        Assert.Equal(Color.Gold, my_Program.MovieNode("1001").BackColor)
        Assert.NotEqual(Color.Gold, my_Program.MovieNode("1003").BackColor)
        TheProgram.Click(my_Main.PB_Search_Clear)
        Assert.Equal(Color.White, my_Program.MovieNode("1001").BackColor)
        my_Main.TB_Filter.Text = "keeper"
        TheProgram.Click(my_Main.PB_Search_Movie)
        Assert.Equal(Color.Gold, my_Program.MovieNode("1001").BackColor)

        ' A search with an empty filter must clear the highlight, just as the Clear button does.
        my_Main.TB_Filter.Text = ""
        TheProgram.Click(my_Main.PB_Search_Movie)
        Assert.Equal(Color.White, my_Program.MovieNode("1001").BackColor)
        ' Closing the window saves which category nodes are expanded, so after the restart Drama
        ' must still be expanded and the collapsed Family node must stay collapsed.
        my_Main.TreeView_TV.Nodes("Family").Collapse()
        my_Main = my_Program.Restart()
        Assert.True(my_Main.TreeView_TV.Nodes("Drama").IsExpanded)
        Assert.False(my_Main.TreeView_TV.Nodes("Family").IsExpanded)
    End Sub

End Class
