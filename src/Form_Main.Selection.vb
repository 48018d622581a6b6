' Fills the movie detail panel when a movie node is picked in the tree. It reads the movie's
' cached XML file, downloading it first if absent, and uses an English copy to fill in a missing
' runtime or tagline. It then shows formatted money fields, a ten-star rating, backdrop and poster
' images, the cast list, and the watched and location values stored in PRV_DB_Movies. Picking a
' cast entry loads that actor's XML the same way, using the person id stored in the item's Name,
' and fills the biography and filmography. The search list click shows the overview stored in
' PRV_SearchData and a banner taken from the item's Tag. Add_MovieToDB replaces a movie's record
' while keeping its watched and location values. TB_Movie_Title.Tag carries the current movie id
' between these handlers and the tab handler.
Imports Free_MovieDB.Form_Main
Imports Free_MovieDB.Module_XML
Imports Free_MovieDB.Module_Functions
Imports Free_MovieDB.Module_MovieDB
Imports System.Threading
Imports System.IO
Imports System.Xml

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

#Region "   Form Events/Functions"


    'Select View
    Private Sub TreeView_TV_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView_TV.AfterSelect
        Try
            ' Selections raised while the tree is being rebuilt are ignored, so a refresh does not
            ' load every node it touches.
            If PRV_TreeRefreshing Then Exit Sub

            If Not IsNothing(TreeView_TV.SelectedNode.Name) Then

                ' The id of the movie shown so far is captured before the fields are cleared, so
                ' it can later be compared with the new id to choose which tab to show.
                Dim Previous_MovieID As String = CStr(TB_Movie_Title.Tag)
                FRM_ClearFields()

                ' The node Name is a backslash-separated key whose first part is the movie id.
                Dim ItemData() As String = TreeView_TV.SelectedNode.Name.Split("\")

                ' Only nodes with a parent are loaded; selecting a top-level node just leaves the
                ' cleared fields.
                If TreeView_TV.SelectedNode.Parent IsNot Nothing Then


                    ' On the fanart, poster and video tabs, the id comes from the node's Tag
                    ' instead. It is placed in TB_Movie_Title.Tag only for the direct call to the
                    ' tab handler, then blanked. ItemData keeps the Tag-based split, so Movie_ID
                    ' below is taken from it in this case.
                    If TabControl_Tv.SelectedTab Is TabPage_Fanart Or TabControl_Tv.SelectedTab Is TabPage_Posters Or TabControl_Tv.SelectedTab Is TabPage_Video Then
                        ItemData = e.Node.Tag.Split("\")
                        TB_Movie_Title.Tag = ItemData(0)
                        TabControl_Tv_SelectedIndexChanged(Nothing, Nothing)
                        TB_Movie_Title.Tag = ""
                    End If

                    Cursor = Cursors.WaitCursor
                    Dim Movie_ID As String = ItemData(0)
                    Dim Movie_Runtime As String = ""
                    Dim Movie_Tagline As String = ""

                    Dim Backdrop_Images As String = ""
                    Dim Backdrop_ID As String = ""
                    Dim poster_Images As String = ""
                    Dim Poster_ID As String = ""
                    Dim temp_Budget As String
                    Dim temp_Revenue As String

                    ' A missing local file triggers a download of the main-language copy (False);
                    ' only if that fails does the handler report the error and stop.
                    If Not IO.File.Exists(DB_PATH_Movies & Movie_ID & ".xml") Then
                        If Download_Movie(Movie_ID, False) = False Then
                            MessageBox.Show("Error, db " & Movie_ID & ".xml not found!", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Cursor = Cursors.Default
                            Exit Sub
                        End If
                    End If


                    TSM_Info.Text = "TheMovieDB.org id: " & Movie_ID
                    TB_Movie_Title.ContextMenuStrip = CMS_Info

                    CK_Watched.Checked = False
                    CK_Watched.Enabled = True


                    ' A Nothing result means the file could not be parsed at the expected path, so
                    ' the handler stops before any field is filled.
                    Dim xNode_List As XmlNodeList = readXMLdocument(DB_PATH_Movies & Movie_ID & ".xml", "OpenSearchDescription/movies/movie")
                    If xNode_List Is Nothing Then
                        MessageBox.Show("Error reading " & DB_PATH_Movies & Movie_ID & ".xml - wrong xml format?", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Cursor = Cursors.Default
                        Exit Sub
                    End If

                    ' Only the first movie element of the file is used.
                    Dim xNode As XmlNode = xNode_List.Item(0)


                    Movie_Runtime = readXML(xNode, "runtime", "", False, "")
                    Movie_Tagline = readXML(xNode, "tagline", "", False, "")

                    ' The English fallback applies only when the database language is not "en". It
                    ' fetches "<id>-en.xml" once (the True flag) and fills only the values that
                    ' are still empty.
                    If Movie_Runtime = "" Or Movie_Tagline = "" Then
                        If Not (DB_Language = "en") Then
                            If Not IO.File.Exists(DB_PATH_Movies & Movie_ID & "-en.xml") Then Download_Movie(Movie_ID, True)
                            If IO.File.Exists(DB_PATH_Movies & Movie_ID & "-en.xml") Then
                                Dim _xNode_List As XmlNodeList = readXMLdocument(DB_PATH_Movies & Movie_ID & "-en.xml", "OpenSearchDescription/movies/movie")
                                ' An English copy that cannot be read adds nothing.
                                If _xNode_List IsNot Nothing Then
                                    Dim _xNode As XmlNode = _xNode_List.Item(0)

                                    If Movie_Runtime = "" Then Movie_Runtime = readXML(_xNode, "runtime", "", False, "")
                                    If Movie_Tagline = "" Then Movie_Tagline = readXML(_xNode, "tagline", "", False, "")
                                End If
                                _xNode_List = Nothing
                            End If
                        End If
                    End If

                    ' A known runtime gets the unit suffix, so "120" shows as "120 m."; an empty
                    ' runtime shows "?".
                    If Not Movie_Runtime = "" Then
                        Movie_Runtime = Movie_Runtime & " m."
                    Else
                        Movie_Runtime = "?"
                    End If

                    TB_Movie_Title.Text = readXML(xNode, "name", "", False, "")
                    ' The id is stored here only after the title is set, and it marks which movie
                    ' the panel now shows.
                    TB_Movie_Title.Tag = Movie_ID
                    TB_Movie_Released.Text = readXML(xNode, "released", "", False, "")
                    TB_Movie_Runtime.Text = Movie_Runtime
                    TB_Movie_Tagline.Text = Movie_Tagline
                    ' The trailer value is kept in the tagline box's Tag, not displayed.
                    TB_Movie_Tagline.Tag = readXML(xNode, "trailer", "", False, "")

                    temp_Budget = readXML(xNode, "budget", "", False, "")
                    temp_Revenue = readXML(xNode, "revenue", "", False, "")

                    ' Empty or "0" shows as "--", displayed as "$--". Otherwise FormatNumber gives
                    ' no decimals with digit grouping, so "150000000" becomes "150,000,000" under
                    ' a comma-grouping culture. Text that is not numeric throws and shows "?".
                    If temp_Budget = "" Or temp_Budget = "0" Then
                        temp_Budget = "--"
                    Else
                        Try
                            temp_Budget = FormatNumber(temp_Budget, 0, TriState.True, TriState.False, TriState.UseDefault)
                        Catch ex As Exception
                            temp_Budget = "?"
                        End Try
                    End If

                    ' Revenue follows the same rules as budget: "--" for missing or zero, grouped
                    ' digits, or "?" when conversion fails.
                    If temp_Revenue = "" Or temp_Revenue = "0" Then
                        temp_Revenue = "--"
                    Else
                        Try
                            temp_Revenue = FormatNumber(temp_Revenue, 0, TriState.True, TriState.False, TriState.UseDefault)
                        Catch ex As Exception
                            temp_Revenue = "?"
                        End Try
                    End If


                    Label_Budget.Text = "$" & temp_Budget
                    Label_Revenue.Text = "$" & temp_Revenue

                    ' Multi-valued fields pass the attribute to read and a separator as the last
                    ' argument. Director matches on job and writer on department, so several
                    ' writers can be listed together.
                    TB_Movie_Director.Text = readXML(xNode, "cast/person[@job='Director']", "name", False, ", ")
                    TB_Movie_Writer.Text = readXML(xNode, "cast/person[@department='Writing']", "name", False, ", ")
                    TB_Movie_Language.Text = readXML(xNode, "languages_spoken/language_spoken", "name", False, ", ")
                    TB_Movie_Country.Text = readXML(xNode, "countries/country", "name", False, ", ")
                    TB_Movie_Genre.Text = readXML(xNode, "categories/category", "name", False, ", ")
                    TB_Movie_PG.Text = readXML(xNode, "certification", "", False, ",")
                    ' Studios are separated by newlines rather than commas, so each studio gets
                    ' its own line.
                    TB_Movie_Studio.Text = readXML(xNode, "studios/studio", "name", False, ControlChars.NewLine)
                    TB_Movie_Overview.Text = readXML(xNode, "overview", "", False, "")

                    ' Watched and location come from the local movie table, not the XML. The
                    ' watched box is ticked only for "Y" in any letter case, and the location
                    ' controls are enabled only when a record exists.
                    If PRV_DB_Movies.RS_Search("id='" & Movie_ID & "'") = True Then
                        Dim MV_Watched As String = Read_DSItem(PRV_DB_Movies.RS_SearchResult(0).Item("watched"))
                        Dim MV_Location As String = Read_DSItem(PRV_DB_Movies.RS_SearchResult(0).Item("location"))

                        If MV_Watched.ToUpper = "Y" Then CK_Watched.Checked = True

                        CB_Movie_Location.Enabled = True
                        CB_Movie_Location.Text = MV_Location
                        PB_Location.Enabled = True
                        PB_Location.Image = PB_Location_C.Image
                    End If

                    ' Reselecting the same movie, or selecting while the add tab is open, switches
                    ' to the series tab. Otherwise the current tab's handler is called directly so
                    ' its content follows the new movie.
                    If Previous_MovieID = Movie_ID Then
                        TabControl_Tv.SelectedTab = TabPage_Series
                    ElseIf TabControl_Tv.SelectedTab Is TabPage_AddSeries Then
                        TabControl_Tv.SelectedTab = TabPage_Series
                    Else
                        TabControl_Tv_SelectedIndexChanged(Nothing, Nothing)
                    End If
                    ' Focus moves off the tree, and DoEvents lets the text fields paint before the
                    ' slower image and cast loading starts.
                    Label_About.Focus()
                    Application.DoEvents()

                    Dim _rating As String = readXML(xNode, "rating", "", False, "")
                    Dim _votes As String = readXML(xNode, "votes", "", False, "")

                    Dim rating As Double = 0

                    ' The rating text is turned into tenths by removing the dot or appending a
                    ' zero. For example, "7.3" becomes "73" and then 7.3, and "7" becomes "70" and
                    ' then 7.0.
                    If _rating <> "" Then
                        TB_Movie_Votes.Text = _rating & "/10 (" & _votes & " votes)"

                        If InStr(_rating, ".") > 0 Then
                            _rating = _rating.Replace(".", "")
                        Else
                            _rating = _rating & "0"
                        End If

                        rating = Convert.ToDouble(_rating) / 10
                        ' Each star is first set to the second image when the rating passes its
                        ' half mark, then to the first image when it reaches the whole mark. For
                        ' 7.3, stars 1 to 7 reach the first image; star 8 would need more than 7.5
                        ' to get the second image.
                        If rating > 0 Then PB_Star_1.Image = PictureBox_Star2.Image
                        If rating >= 1 Then PB_Star_1.Image = PictureBox_Star1.Image
                        If rating > 1.5 Then PB_Star_2.Image = PictureBox_Star2.Image
                        If rating >= 2 Then PB_Star_2.Image = PictureBox_Star1.Image
                        If rating > 2.5 Then PB_Star_3.Image = PictureBox_Star2.Image
                        If rating >= 3 Then PB_Star_3.Image = PictureBox_Star1.Image
                        If rating > 3.5 Then PB_Star_4.Image = PictureBox_Star2.Image
                        If rating >= 4 Then PB_Star_4.Image = PictureBox_Star1.Image
                        If rating > 4.5 Then PB_Star_5.Image = PictureBox_Star2.Image
                        If rating >= 5 Then PB_Star_5.Image = PictureBox_Star1.Image
                        If rating > 5.5 Then PB_Star_6.Image = PictureBox_Star2.Image
                        If rating >= 6 Then PB_Star_6.Image = PictureBox_Star1.Image
                        If rating > 6.5 Then PB_Star_7.Image = PictureBox_Star2.Image
                        If rating >= 7 Then PB_Star_7.Image = PictureBox_Star1.Image
                        If rating > 7.5 Then PB_Star_8.Image = PictureBox_Star2.Image
                        If rating >= 8 Then PB_Star_8.Image = PictureBox_Star1.Image
                        If rating > 8.5 Then PB_Star_9.Image = PictureBox_Star2.Image
                        If rating >= 9 Then PB_Star_9.Image = PictureBox_Star1.Image
                        If rating > 9.5 Then PB_Star_10.Image = PictureBox_Star2.Image
                        If rating >= 10 Then PB_Star_10.Image = PictureBox_Star1.Image

                    Else
                        TB_Movie_Votes.Text = "no votes present"
                    End If


                    'Get Backdrop
                    Try
                        ' Only original-size backdrop entries are read; any read failure leaves
                        ' the url and id empty, and showImage still receives them.
                        Backdrop_Images = readXML(xNode, "images/image[@type='backdrop' and @size='original']", "url", True, "")
                        Backdrop_ID = readXML(xNode, "images/image[@type='backdrop' and @size='original']", "id", True, "")
                    Catch ex As Exception
                        Backdrop_Images = ""
                        Backdrop_ID = ""
                    End Try
                    ' Backdrops are cached in a folder per movie id; the poster below uses its own
                    ' folder per id and its own progress bar.
                    showImage(PB_Movie_Backdrop, DB_PATH_Images_Backdrop & Movie_ID & "\", Backdrop_ID, Backdrop_Images, PB_DWL_Screens, PB_NOT_Screens, False, PBAR_Screen, True)

                    'Get Poster
                    Try
                        poster_Images = readXML(xNode, "images/image[@type='poster' and @size='original']", "url", True, "")
                        Poster_ID = readXML(xNode, "images/image[@type='poster' and @size='original']", "id", True, "")
                    Catch ex As Exception
                        poster_Images = ""
                        Poster_ID = ""
                    End Try
                    showImage(PB_Movie_Poster, DB_PATH_Images_Poster & Movie_ID & "\", Poster_ID, poster_Images, PB_DWL_Posters, PB_Movie_Poster, False, PBAR_Season, True)

                    'Cast Data
                    Dim name As String = ""
                    Dim id As String = ""
                    Dim character As String = ""
                    Dim LI_Cast As ListViewItem

                    ' Only persons whose job is Actor go into the cast list; other crew was
                    ' already joined into the text fields above.
                    Dim actor_List As XmlNodeList = xNode.SelectNodes("cast/person[@job='Actor']")
                    For Each _xNode As XmlNode In actor_List

                        name = readXMLattribute(_xNode, "name")
                        id = readXMLattribute(_xNode, "id")
                        character = readXMLattribute(_xNode, "character")

                        ' Entries without an id are skipped, because the id stored in the item's
                        ' Name is what ListView_Cast_SelectedIndexChanged uses to find the actor
                        ' file.
                        If Not id = "" Then
                            Try

                                LI_Cast = New ListViewItem
                                LI_Cast.Text = name
                                LI_Cast.Name = id
                                LI_Cast.SubItems.Add(character)

                                ' A failure on one cast entry is swallowed so the rest of the list
                                ' still loads; DoEvents keeps the form responsive while items are
                                ' added.
                                ListView_Cast.Items.Add(LI_Cast)
                                Application.DoEvents()
                            Catch ex As Exception
                            End Try
                        End If
                    Next

                    Update_Status("", False)
                    Cursor = Cursors.Default
                End If
            End If

        Catch ex As Exception
            ' Any other failure is logged, and the cursor is reset so it does not stay as the wait
            ' cursor.
            Update_LOG("ERROR [TreeView_TV_AfterSelect] [" & ex.Message & "]", False)
            Cursor = Cursors.Default
        End Try
    End Sub


    '[MOVIE] - [CAST] - Select Actor
    Private Sub ListView_Cast_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView_Cast.SelectedIndexChanged
        Try
            If ListView_Cast.SelectedItems.Count > 0 Then

                ' The item Name holds the actor's person id, which names the cached file
                ' "actor-<id>.xml".
                If Not IsNothing(ListView_Cast.SelectedItems(0).Name) Then
                    Dim _name As String = ListView_Cast.SelectedItems(0).Name
                    PRV_Selected_Actor = ListView_Cast.SelectedItems(0).Text
                    ' A missing actor file is downloaded once with a status message. If it is
                    ' still missing afterwards, the handler returns without changing the panel.
                    If Not IO.File.Exists(DB_PATH_Actors & "actor-" & _name & ".xml") Then
                        Update_Status("Downloading [" & ListView_Cast.SelectedItems(0).Text & "] data, please wait...", False)
                        Download_Actor(_name)
                        Update_Status("", False)
                    End If

                    If Not IO.File.Exists(DB_PATH_Actors & "actor-" & _name & ".xml") Then Exit Sub

                    Dim xNode_List As XmlNodeList = readXMLdocument(DB_PATH_Actors & "actor-" & _name & ".xml", "OpenSearchDescription/people/person")
                    If xNode_List Is Nothing Then
                        MessageBox.Show("Error reading " & DB_PATH_Actors & "actor-" & _name & ".xml - wrong xml format?", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    Dim Actor_Image As String = ""
                    Dim Actor_ID As String = ""
                    Dim xNode As XmlNode = xNode_List.Item(0)

                    ' Only the original-size profile image is used, and it is cached in a folder
                    ' named after the actor id.
                    Actor_Image = readXML(xNode, "images/image[@type='profile' and @size='original']", "url", True, "")
                    Actor_ID = readXML(xNode, "images/image[@type='profile' and @size='original']", "id", True, "")
                    showImage(PB_Cast_Actor, DB_PATH_Images_Actor & _name, Actor_ID, Actor_Image, PB_DWL_Posters, PB_Blank_Actor, False, PBAR_Cast, False)

                    TB_Actor_Birthday.Text = readXML(xNode, "birthday", "", False, "")
                    TB_Actor_Birthplace.Text = readXML(xNode, "birthplace", "", False, "")

                    ' The biography text is HTML-encoded before it is wrapped in the bordered
                    ' markup, so characters such as "<" in it show as text instead of forming
                    ' tags.
                    WB_Biography.DocumentText = "<body style='margin: 0px 0px 0px 0px;'><div style='border: 1px solid #000000;'>" & System.Net.WebUtility.HtmlEncode(readXML(xNode, "biography", "", False, "")) & "</div></body>"

                    ' The previous actor's filmography is cleared by removing the first item until
                    ' the list is empty.
                    While Not (ListView_Filmography.Items.Count = 0)
                        ListView_Filmography.Items.Item(0).Remove()
                    End While

                    Dim _movie_list As XmlNodeList = xNode.SelectNodes("filmography/movie")

                    Dim _Release As String = ""
                    Dim _movieName As String = ""
                    Dim _character As String = ""
                    Dim _job As String = ""

                    ' Each film adds a row of release, title, character and job. A bad entry is
                    ' skipped without stopping the loop.
                    If Not _movie_list Is Nothing Then
                        For Each _xNode As XmlNode In _movie_list
                            Try
                                _Release = readXMLattribute(_xNode, "release")
                                _movieName = readXMLattribute(_xNode, "name")

                                _character = readXMLattribute(_xNode, "character")
                                _job = readXMLattribute(_xNode, "job")

                                Dim LI_Filmography As New ListViewItem
                                LI_Filmography.Text = _Release
                                LI_Filmography.SubItems.Add(_movieName)
                                LI_Filmography.SubItems.Add(_character)
                                LI_Filmography.SubItems.Add(_job)

                                ListView_Filmography.Items.Add(LI_Filmography)
                                Application.DoEvents()
                            Catch ex As Exception
                            End Try
                        Next
                    End If

                    ' Extra actor images are loaded only while the images tab is showing.
                    If TabControl_Cast.SelectedTab Is TabPage_Images And Not _name = "" Then Show_ActorImages(_name)
                Else
                    ' An item without a Name gets the blank actor picture, and the picture Tag is
                    ' reset to the actor image folder.
                    PB_Cast_Actor.Image = PB_Blank_Actor.Image
                    PB_Cast_Actor.Tag = DB_PATH_Images_Actor
                End If
            End If

        Catch ex As Exception
            Update_LOG("ERROR [ListView_Cast_SelectedIndexChanged] [" & ex.Message & "]", False)
        End Try
    End Sub

#End Region


#Region "   Search Functions"

    '[SEARCH] - Click SearchBox
    Private Sub ListView_SearchMovie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView_SearchMovie.Click
        Try
            Dim SL As ListView.SelectedListViewItemCollection = ListView_SearchMovie.SelectedItems
            ' Overviews from the search results are kept keyed by movie id.
            If PRV_SearchData.Contains(SL(0).Text) Then
                ' An id with no stored overview shows an empty overview box.
                TB_SearchOverview.Text = PRV_SearchData(SL(0).Text)
            Else
                TB_SearchOverview.Text = ""
            End If

            ' When DEV_Youtube is set, clipboard text containing ".be/" is rewritten to
            ' "title|id|rest". For example, text ending in ".be/abc" for movie 603 with title X
            ' becomes "X|603|abc".
            If DEV_Youtube Then
                Dim CB_Text As String = Clipboard.GetText()
                Dim dt As Date = Now
                If InStr(CB_Text, ".be/") > 0 Then
                    ' Keeps only the text after ".be/" and joins it with the title (second column)
                    ' and the id, separated by "|".
                    CB_Text = Mid(CB_Text, InStr(CB_Text, ".be/") + 4)
                    CB_Text = SL(0).SubItems(1).Text & "|" & SL(0).Text & "|" & CB_Text

                    Cursor = Cursors.WaitCursor
                    ' Clipboard access can throw while another process holds it. The loop retries
                    ' every 250 ms with DoEvents and gives up after 10 seconds, shown as "(---)"
                    ' in the status; success shows "(*)".
                    While True
                        Try
                            Clipboard.Clear()
                            Clipboard.SetText(CB_Text)
                            Update_Status("[" & SL(0).SubItems(1).Text & "] (*)", False)
                            Exit While
                        Catch ex As Exception
                            Threading.Thread.Sleep(250)
                            Application.DoEvents()
                        End Try

                        If dt.AddSeconds(10) < Now Then
                            Update_Status("[" & SL(0).SubItems(1).Text & "] (---)", False)
                            Exit While
                        End If
                    End While
                End If
                Cursor = Cursors.Default
            End If



            ' A search item's Tag holds "imageId|imageUrl". The two parts are passed to showImage
            ' with a shared "_searchPosters" cache folder; an empty Tag shows the placeholder and
            ' clears the banner Tag.
            If SL(0).Tag <> "" Then
                Dim Sn_Images() As String = Split(CStr(SL(0).Tag), "|")

                showImage(PB_SearchBanner, DB_PATH_Images_Poster & "_searchPosters", Sn_Images(0), Sn_Images(1), PB_DWL_Posters, PB_NOT_Seasons, False, PBAR_SearchBanner, False)
            Else
                PB_SearchBanner.Image = PB_NOT_Seasons.Image
                PB_SearchBanner.Tag = ""
            End If

        Catch ex As Exception
            ' Unlike the other handlers, errors here are logged with True as the second argument.
            Update_LOG("ERROR [ListView_SearchMovie_Click] [" & ex.Message & "]", True)
        End Try
    End Sub

    'Add new Movie to the DB
    Private Function Add_MovieToDB(ByVal my_ID As String, ByVal my_Title As String, Optional ByVal my_Category As String = "Movies") As Boolean
        ' Returns False when the title cannot be read from the movie file or an exception occurs,
        ' and True once the record is saved.
        Try

            '[RS_Movies]            'id, title, category
            Dim sWatched As String = ""
            Dim sLocation As String = ""

            ' An empty title is read from the cached movie XML. Without that file the function
            ' returns False and changes nothing in the table.
            If my_Title = "" Then

                'Read the title from the movie XML file
                If Not IO.File.Exists(DB_PATH_Movies & my_ID & ".xml") Then Return False

                Dim xNode_List As XmlNodeList = readXMLdocument(DB_PATH_Movies & my_ID & ".xml", "OpenSearchDescription/movies/movie")
                If xNode_List Is Nothing Then
                    MessageBox.Show("Error reading " & DB_PATH_Movies & my_ID & ".xml - wrong xml format?", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If

                Dim xNode As XmlNode = xNode_List.Item(0)
                my_Title = readXML(xNode, "name", "", False, "")
            End If


            'Check if Movie already exist in the DB, if so, read already gathered info
            If PRV_DB_Movies.RS_Search("id='" & my_ID & "'") = True Then
                ' Watched and location are carried over only when exactly one record has this id;
                ' otherwise the new record starts with both empty.
                If PRV_DB_Movies.RS_SearchResult.Length = 1 Then
                    sWatched = Read_DSItem(PRV_DB_Movies.RS_SearchResult(0).Item("watched"))
                    sLocation = Read_DSItem(PRV_DB_Movies.RS_SearchResult(0).Item("location"))
                End If
            End If

            'Delete Previous entry
            PRV_DB_Movies.RS_Delete("id='" & my_ID & "'")

            'Add New movie
            PRV_DB_Movies.RS_AddNew()
            PRV_DB_Movies.RS_NewDataRow("id") = my_ID
            PRV_DB_Movies.RS_NewDataRow("title") = my_Title
            PRV_DB_Movies.RS_NewDataRow("category") = my_Category
            PRV_DB_Movies.RS_NewDataRow("watched") = sWatched
            PRV_DB_Movies.RS_NewDataRow("location") = sLocation
            ' RS_Save commits the new row, and DB_SaveXML then writes the database out so the
            ' change persists.
            PRV_DB_Movies.RS_Save()

            DB_SaveXML(False)
            Return True

        Catch ex As Exception
            ' The movie id is included in the log entry so the failing record can be identified.
            Update_LOG("ERROR [Add_MovieToDB(" & my_ID & ")] [" & ex.Message & "]", True)
            Return False
        End Try
    End Function

#End Region


End Class 'Form_Main
