''' <summary>The bloopers list and the random backdrops.</summary>
Public Class BloopersTests

    <Fact>
    Public Sub The_bloopers_list_is_downloaded_shown_and_searched()
        ' In the test runner, InProgram runs this test in a process of its own and returns False
        ' once that run has passed, so the lines below only run inside that process.
        If Not InProgram(Me) Then Return
        Dim my_Program As New TheProgram
        Dim my_Main As Form_Main = my_Program.Start()

        ' Start saves Catalogue as test-catalogue.xml, so the eight rows and the update date in
        ' the label come from its bloopers element, which the server sends as one
        ' title|movie|youtube line per video after a lastupdate header.
        Assert.Equal(8, my_Main.ListView_Bloopers.Items.Count)
        Assert.Equal("Total video indexed: 8 (updated on 2026-11-30)", my_Main.Label_Bloopers_Indexed.Text)
        ' Each thumbnail box keeps its video's youtube id in Tag, so six distinct Tags drawn from
        ' the catalogue's ids show that no video is shown twice.
        Dim my_Shown = {my_Main.PB_Bloopers_1, my_Main.PB_Bloopers_2, my_Main.PB_Bloopers_3, my_Main.PB_Bloopers_4, my_Main.PB_Bloopers_5, my_Main.PB_Bloopers_6}.Select(Function(b) CStr(b.Tag))
        Assert.Equal(6, my_Shown.Distinct().Count())
        Assert.Subset(my_Program.Catalogue.<bloopers>.<video>.Select(Function(v) v.@youtube).ToHashSet(), my_Shown.ToHashSet())

        ' Typing upper case "CAMEL" checks that the search ignores case; only the matching row
        ' should be painted gold.
        my_Main.TB_Bloopers_Search.Text = "CAMEL"
        TheProgram.PressEnter(my_Main.TB_Bloopers_Search)
        Assert.Equal({"Desert Frequencies - the camel walks off"}, my_Main.ListView_Bloopers.Items.Cast(Of ListViewItem)().Where(Function(i) i.BackColor = Color.Gold).Select(Function(i) i.Text))
    End Sub

    <Fact>
    Public Sub The_list_is_downloaded_again_only_when_it_has_changed()
        If Not InProgram(Me) Then Return
        Dim my_Program As New TheProgram
        Dim my_Main As Form_Main = my_Program.Start()
        ' On the restart the program compares the hash from freemoviedb-data.txt with the one it
        ' has kept, and because the list is unchanged it does not fetch the zip a second time.
        my_Main = my_Program.Restart()
        Assert.Equal(1, my_Program.Server.Requests.Where(Function(r) r.EndsWith("/freemoviedb-data.zip")).Count())

        ' The server reloads this file for every request, so the added video changes the MD5-based
        ' hash and the click on the label leads to a second zip download and a ninth row.
        my_Program.Catalogue.<bloopers>.First().Add(<video title="Paper Rockets - one more take" movie="Paper Rockets" youtube="blp0009iiii"/>)
        my_Program.Catalogue.Save(Path.Combine(my_Program.Folder, "test-catalogue.xml"))
        TheProgram.Click(my_Main.Label_Bloopers_Indexed)

        Assert.Equal(2, my_Program.Server.Requests.Where(Function(r) r.EndsWith("/freemoviedb-data.zip")).Count())
        Assert.Equal(9, my_Main.ListView_Bloopers.Items.Count)
    End Sub

    <Fact>
    Public Sub Six_bloopers_show_six_thumbnails()
        If Not InProgram(Me) Then Return
        Dim my_Program As New TheProgram
        ' With exactly six videos left, the six boxes must show each video once, compared in
        ' sorted order because the boxes are filled at random.
        my_Program.Catalogue.<bloopers>.<video>.Skip(6).Remove()
        Dim my_Main As Form_Main = my_Program.Start()

        Dim my_Shown = {my_Main.PB_Bloopers_1, my_Main.PB_Bloopers_2, my_Main.PB_Bloopers_3, my_Main.PB_Bloopers_4, my_Main.PB_Bloopers_5, my_Main.PB_Bloopers_6}.Select(Function(b) CStr(b.Tag))
        Assert.Equal(my_Program.Catalogue.<bloopers>.<video>.Select(Function(v) v.@youtube).OrderBy(Function(t) t), my_Shown.OrderBy(Function(t) t))
    End Sub

    <Fact>
    Public Sub The_random_backdrops_show_every_backdrop_in_turn()
        If Not InProgram(Me) Then Return
        Dim my_Program As New TheProgram
        ' Backdrops are read from DB_Data/images/wallpapers/<movie id>, named <id>-b<n>.jpg, so
        ' these files stand in for a movie's downloaded backdrops.
        Dim my_Backdrops As String = Path.Combine(my_Program.Folder, "DB_Data", "images", "wallpapers", "1001")
        Directory.CreateDirectory(my_Backdrops)
        Dim my_AddBackdrop = Sub(my_i As Integer)
                                 Using my_Image As New Bitmap(64, 36)
                                     my_Image.Save(Path.Combine(my_Backdrops, "1001-b" & my_i & ".jpg"), Imaging.ImageFormat.Jpeg)
                                 End Using
                             End Sub
        For my_i As Integer = 1 To 4
            my_AddBackdrop(my_i)
        Next
        Dim my_Main As Form_Main = my_Program.Start()

        ' With four backdrops a turn loads them again and releases the pictures it replaces.
        Dim my_Shown As Image = my_Main.PB_RND_IMG_4.Image
        TheProgram.Click(my_Main.PB_Rotate_Fanart)
        ' A disposed System.Drawing image throws ArgumentException when its Width is read, so this
        ' shows that the turn released the picture it replaced.
        Assert.Throws(Of ArgumentException)(Function() my_Shown.Width)
        ' The fifth file appears only after the program has started; fifteen turns of four boxes
        ' each must between them show all five, which a turn that reused a stale list would miss.
        my_AddBackdrop(5)
        Dim my_Seen As New HashSet(Of String)
        For my_Turn As Integer = 1 To 15
            For Each my_Box As PictureBox In {my_Main.PB_RND_IMG_1, my_Main.PB_RND_IMG_2, my_Main.PB_RND_IMG_3, my_Main.PB_RND_IMG_4}
                ' GetFullPath normalises the Tag path before its file name is taken, so the same
                ' file is never counted under two spellings.
                my_Seen.Add(Path.GetFileName(Path.GetFullPath(my_Box.Tag)))
            Next
            TheProgram.Click(my_Main.PB_Rotate_Fanart)
        Next

        Assert.Equal(Enumerable.Range(1, 5).Select(Function(i) "1001-b" & i & ".jpg"), my_Seen.OrderBy(Function(n) n))
    End Sub

End Class
