' Runs the movie search-and-add workflow of the form. A query built from the search box is fetched
' with WEB_Get and parsed into movie nodes. Each movie becomes a row in ListView_SearchSeries, its
' overview is stored in PRV_SearchData keyed by ID, and its poster id and URL are packed into the
' row's Tag. Clicking a row reads both stores back to show the overview and, through showImage, a
' cached or freshly downloaded poster. Adding the selected row first runs Download_Movie and, only
' when that succeeds, writes the local record and refreshes the tree and categories;
' PRV_AlreadySearched links the Enter-key handler to the search.
Imports System.IO
Imports System.Xml

Partial Public Class Form_MovieDB
    Inherits System.Windows.Forms.Form

#Region " G E T   M O V I E   D A T A "

    '*****************************************************************************
    'Function button, search movies on DB
    '*****************************************************************************

    Private Sub PB_GetData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_GetData.Click

        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

        Dim xmlNodeItem As XmlNode
        Dim xmlNodeMovies As XmlNodeList
        Dim MovieID, MovieTitle As String
        Dim Date_Release As String
        Dim Movie_Overview As String
        Dim Image_ID, Image_URL As String

        Dim myItem As ListViewItem

        Dim DataOK As Boolean

        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

        TB_SearchMovie.Text = Trim(TB_SearchMovie.Text)

        ' The text was trimmed just above, so whitespace-only input counts as empty and is
        ' rejected before any network call is made.
        If TB_SearchMovie.Text = "" Then
            MessageBox.Show("Insert a movie title to search!", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Lbl_Status.Text = DBNET_MsgSearch

        ' Removing item 0 until the count reaches zero empties the list, since each removal shifts
        ' the remaining rows down by one.
        Do Until ListView_SearchSeries.Items.Count = 0
            ListView_SearchSeries.Items(0).Remove()
        Loop

        ' The PB_DWL_Posters image is a placeholder shown while the request runs; it is cleared
        ' again at the early exit and at the end.
        PB_SearchBanner.Image = PB_DWL_Posters.Image
        TB_SearchOverview.Text = ""
        Cursor = Cursors.WaitCursor
        ' DoEvents lets the cleared list, the status text and the wait cursor paint before WEB_Get
        ' blocks the UI thread.
        Application.DoEvents()

        ' Fills the <search> and <language> placeholders of the query template, escaping the title
        ' so spaces or ampersands cannot break the URL; for example "Star Wars" becomes
        ' "Star%20Wars".
        Dim xmlData As String = WEB_Get(DB_Mirror & DB_QueryMovie.Replace("<search>", Uri.EscapeDataString(TB_SearchMovie.Text)).Replace("<language>", DB_Language), True)
        ' No response means the UI is reset and the handler exits without the "no series found"
        ' warning, so PRV_AlreadySearched is left unchanged.
        If xmlData Is Nothing Then
            PB_SearchBanner.Image = Nothing
            Cursor = Cursors.Default
            Lbl_Status.Text = ""
            Exit Sub
        End If

        xmlNodeMovies = readXMLdocument(xmlData, "OpenSearchDescription/movies/movie")

        ' DataOK becomes True as soon as any node has a non-empty id, duplicates included, and
        ' decides whether the warning below is shown.
        DataOK = False

        Image_URL = ""
        Image_ID = ""
        Date_Release = ""
        MovieTitle = ""
        MovieID = ""
        Movie_Overview = ""

        If Not (xmlNodeMovies Is Nothing) Then

            ' A fresh Hashtable is created only when movie nodes were parsed; it maps movie ID to
            ' overview text for ListView_SearchSeries_Click.
            PRV_SearchData = New Hashtable

            For Each xmlNodeItem In xmlNodeMovies

                ' Each field is read in its own Try, so one missing or malformed element blanks
                ' only that field instead of dropping the whole movie.
                Try
                    MovieID = readXML(xmlNodeItem, "id", "", False, "")
                Catch ex As Exception
                    MovieID = ""
                End Try

                Try
                    Movie_Overview = readXML(xmlNodeItem, "overview", "", False, "")
                Catch ex As Exception
                    Movie_Overview = ""
                End Try

                ' Nodes without an id are skipped completely: no row, no overview entry, and
                ' DataOK is unaffected.
                If Not MovieID = "" Then

                    DataOK = True

                    ' When the response repeats an ID, the first node wins; later ones neither
                    ' overwrite its overview nor add a second row.
                    If Not PRV_SearchData.ContainsKey(MovieID) Then

                        PRV_SearchData.Add(MovieID, Movie_Overview)

                        myItem = New ListViewItem
                        myItem.Text = MovieID

                        Try
                            ' The XPath filter picks the image element whose type is poster and
                            ' size is thumb, and its id and url attributes are read from it.
                            Image_ID = readXML(xmlNodeItem, "images/image[@type='poster' and @size='thumb']", "id", True, "")
                            Image_URL = readXML(xmlNodeItem, "images/image[@type='poster' and @size='thumb']", "url", True, "")
                        Catch ex As Exception
                            Image_URL = ""
                        End Try

                        Try
                            MovieTitle = readXML(xmlNodeItem, "name", "", False, "")
                        Catch ex As Exception
                            MovieTitle = ""
                        End Try

                        Try
                            Date_Release = readXML(xmlNodeItem, "released", "", False, "")
                        Catch ex As Exception
                            Date_Release = ""
                        End Try

                        ' The Tag packs "id|url"; for example id 42 with a URL ending in
                        ' poster.jpg gives "42|…poster.jpg", which the click handler splits back
                        ' into id and URL.
                        myItem.Tag = Image_ID & "|" & Image_URL

                        ' Column order matters: Text holds the ID, sub-item 1 the title (read back
                        ' in PB_AddSeries_Click), and sub-item 2 the release date.
                        myItem.SubItems.Add(MovieTitle)
                        myItem.SubItems.Add(Date_Release)

                        ListView_SearchSeries.Items.Add(myItem)

                    End If

                    ' Running DoEvents once per accepted movie keeps the form responsive and lets
                    ' rows appear while the loop runs.
                    Application.DoEvents()

                End If

            Next

        End If

        'IF NO RECORD THEN WARNING
        If Not DataOK Then

            ' For a non-English DB_Language the warning adds a hint about searching by the English
            ' title; in both cases the flag below stops Enter from repeating the search.
            If DB_Language = "en" Then
                MessageBox.Show("No series found, please refine your search.", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                MessageBox.Show("No series found, please refine your search." & vbNewLine & vbNewLine & _
                                "If you have inserted the series name in your local language, try to search it using the Engligh title." & vbNewLine & vbNewLine & _
                                "If series data are available also in your language, them will be shown in the result box.", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

            'FORCE THE SEARCH QUERY RESULT
            PRV_AlreadySearched = True

        End If

        PB_SearchBanner.Image = Nothing
        Cursor = Cursors.Default
        Lbl_Status.Text = ""

    End Sub


#End Region


#Region " S E A R C H   I M A G E "

    ''' <summary>
    ''' Shows the selected result: the overview comes from PRV_SearchData by the row's ID and the
    ''' poster details from the row's Tag, both filled by PB_GetData_Click.
    ''' </summary>
    Private Sub ListView_SearchSeries_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView_SearchSeries.Click

        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

        Dim myItems As ListView.SelectedListViewItemCollection = ListView_SearchSeries.SelectedItems
        Dim ImageDetails As String()

        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

        If PRV_SearchData.Contains(myItems(0).Text) Then

            ' CStr turns the Hashtable's Object value back into the overview string stored during
            ' the search.
            TB_SearchOverview.Text = CStr(PRV_SearchData(myItems(0).Text))

        Else

            TB_SearchOverview.Text = ""

        End If

        If myItems(0).Tag <> "" Then

            ImageDetails = Split(CStr(myItems(0).Tag), "|")
            ' Search posters go to a folder made from the poster path plus "_searchPosters", apart
            ' from library posters. With my_CreateThumb False the downloaded file is loaded
            ' directly, and PB_NOT_Seasons becomes the fallback image.
            showImage(PB_SearchBanner, DB_PATH_Images_Poster & "_searchPosters", ImageDetails(0), ImageDetails(1), PB_DWL_Posters, PB_NOT_Seasons, False, PBAR_SearchBanner, False)

        Else

            ' With no poster details the "no image" picture is shown, and the Tag is blanked so no
            ' full-size path is recorded.
            PB_SearchBanner.Image = PB_NOT_Seasons.Image
            PB_SearchBanner.Tag = ""

        End If

    End Sub


#End Region

    '*****************************************************************************
    'COPY MOVIE DATA FROM TMDB INTO USER DATA
    '*****************************************************************************
    Private Function Add_MovieToDB(ByVal my_ID As String, ByVal my_Title As String, Optional ByVal my_Category As String = "Movies") As Boolean

        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

        Dim DataWatched As String = ""
        Dim DataLocation As String = ""

        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

        If PRV_DB_Movies.RS_Search("id='" & my_ID & "'") Then
            ' Watched and location values carry over only when exactly one record has this id, so
            ' re-adding a movie replaces its title and category but keeps that user data; with
            ' zero or several matches both stay empty.
            If PRV_DB_Movies.RS_SearchResult.Length = 1 Then
                DataWatched = Read_DSItem(PRV_DB_Movies.RS_SearchResult(0)("watched"))
                DataLocation = Read_DSItem(PRV_DB_Movies.RS_SearchResult(0)("location"))
            End If
        End If

        ' Delete-then-add turns the insert into a replace: every row with this id is removed
        ' before the single new row is built.
        PRV_DB_Movies.RS_Delete("id='" & my_ID & "'")

        PRV_DB_Movies.RS_AddNew()
        PRV_DB_Movies.RS_NewDataRow("id") = my_ID
        PRV_DB_Movies.RS_NewDataRow("title") = my_Title
        PRV_DB_Movies.RS_NewDataRow("category") = my_Category
        PRV_DB_Movies.RS_NewDataRow("watched") = DataWatched
        PRV_DB_Movies.RS_NewDataRow("location") = DataLocation

        PRV_DB_Movies.RS_Save()

        ' After RS_Save, DB_SaveXML is called so the replaced record reaches the movie XML store.
        DB_SaveXML(False)

        ' The result is True whenever the function completes; errors from the record calls surface
        ' as exceptions to the caller.
        Return True


    End Function


#Region " A D D   M O V I E "

    '*****************************************************************************
    'Function button, add movie to local DB
    '*****************************************************************************

    Private Sub PB_AddSeries_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_AddSeries.Click, Label_AddSeries.Click

        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

        Dim myItems As ListView.SelectedListViewItemCollection = ListView_SearchSeries.SelectedItems
        Dim MovieTitle As String
        Dim MovieID As String
        Dim MyCategory As String

        Dim AddResult As Boolean

        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

        If myItems.Count = 0 Then
            ' Requires a selected search result, because the ID and title come from the selected
            ' row.
            MessageBox.Show("Search and select a movie!", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Trimming first means a category of only spaces is rejected by the check below.
        CB_Category.Text = Trim(CB_Category.Text)

        If CB_Category.Text = "" Then
            MessageBox.Show("Select or enter a category!", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        'CHECK IF DB IS INITIALIZED
        If Not CheckDBState() Then Exit Sub

        ' The row's Text is the movie ID and sub-item 1 is the title, as laid out by
        ' PB_GetData_Click.
        MovieID = myItems(0).Text
        MovieTitle = myItems(0).SubItems(1).Text
        MyCategory = CB_Category.Text

        'INIT VARIABLES
        AddResult = False

        'DOWNLOAD SERIES DATA
        If Download_Movie(MovieID) Then

            ' The status label shows a wait message during the write and is cleared by the
            ' parameterless Update_Status right after.
            Update_Status("Updating DB... please wait...")
            AddResult = Add_MovieToDB(MovieID, MovieTitle, MyCategory)
            Update_Status()

            If AddResult Then

                ' The steps below run only after a successful download and write, in this order:
                ' Delete_Movie, tree refresh, category save, category refresh.
                Delete_Movie(MovieID, True)

                'CALL REFRESH MOVIE TREE
                Refresh_MovieTree(MovieID, False)

                'SAVE MAIN DB
                DB_Categories_SaveXML(False)

                'REFRESH CATEGORY
                Refresh_Categories()

                ' The category typed by the user is put back into the combo box after
                ' Refresh_Categories has run.
                CB_Category.Text = MyCategory
                Update_Status("Movie [" & MovieTitle & "] has been added to database")

                FRM_ClearAddMovie()

            End If
        End If
    End Sub
#End Region

#Region " U P D A T E   S T A T U S "

    ''' <summary>
    ''' The empty default clears the label; DoEvents repaints it at once, because callers usually
    ''' start blocking work right after.
    ''' </summary>
    Public Sub Update_Status(Optional ByVal my_Message As String = "")

        Lbl_Status.Text = my_Message
        Application.DoEvents()

    End Sub

#End Region

#Region " D O W N L O A D   M O V I E "

    '%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%
    'DOWNLOAD SERIES
    '%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%
    Public Function Download_Movie(ByVal my_MovieID As String) As Boolean

        ' Deletes any existing movie XML, downloads a fresh one to DB_PATH_Movies as "<id>.xml",
        ' and returns False after showing a message box on any failure.
        Dim CurrentCursor As Cursor

        Try

            CurrentCursor = Cursor
            Cursor = Cursors.WaitCursor

            ' The old file is removed first so a failed download does not leave stale data that
            ' looks current; a failed delete becomes an exception handled below.
            If File.Exists(DB_PATH_Movies & my_MovieID & ".xml") Then
                Try
                    File.Delete(DB_PATH_Movies & my_MovieID & ".xml")
                Catch ex As Exception
                    Throw New Exception("cannot delete movies data " & my_MovieID & ".xml")
                End Try
            End If

            ' A Nothing result from WEB_Download is treated as failure; the URL template has its
            ' <id> and <language> placeholders filled.
            If WEB_Download(DB_Mirror & DB_GetMovie.Replace("<id>", my_MovieID).Replace("<language>", DB_Language), DB_PATH_Movies & my_MovieID & ".xml", False, Nothing, False) Is Nothing Then
                Throw New Exception("cannot download movies data from " & DB_Mirror)
            End If

            ' The saved cursor is restored only on success; the error path resets the cursor to
            ' Default instead.
            Cursor = CurrentCursor

            Return True


        Catch ex As Exception
            ' Every failure in the Try, whether a delete or a download, ends here with a message
            ' box, a cleared status label and a False result.
            MessageBox.Show("FATAL ERROR: " & ex.Message)
            Cursor = Cursors.Default
            Update_Status()
            Return False
        End Try

    End Function
#End Region

#Region " D O W N L O A D   A C T O R S "

    '%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%
    'DOWNLOAD ACTORS DATA
    '%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%%
    Public Function Download_Actor(ByVal my_ActorID As String) As Boolean

        ' Same delete-then-download pattern as Download_Movie, but the file is named
        ' "actor-<id>.xml" in DB_PATH_Actors, so id 17 gives actor-17.xml, and the status label is
        ' also cleared on success.
        Dim CurrentCursor As Cursor

        Try

            CurrentCursor = Cursor
            Cursor = Cursors.WaitCursor

            If File.Exists(DB_PATH_Actors & "actor-" & my_ActorID & ".xml") Then
                Try
                    File.Delete(DB_PATH_Actors & "actor-" & my_ActorID & ".xml")
                Catch ex As Exception
                    Throw New Exception("cannot delete actor data " & my_ActorID & ".xml")
                End Try
            End If

            If WEB_Download(DB_Mirror & DB_GetActor.Replace("<id>", my_ActorID).Replace("<language>", DB_Language), DB_PATH_Actors & "actor-" & my_ActorID & ".xml", False, Nothing, False) Is Nothing Then
                Throw New Exception("cannot download actor data from " & DB_Mirror)
            End If

            Cursor = CurrentCursor
            Update_Status()

            Return True


        Catch ex As Exception
            MessageBox.Show("FATAL ERROR: " & ex.Message)
            Cursor = Cursors.Default
            Update_Status()
            Return False
        End Try

    End Function
#End Region

#Region " S H O W   I M A G E   &   F U L L I M A G E "


    '*****************************************************************************
    'Show THUMBNAIL IMAGE ON SPECIFIED PICTUREBOX
    '*****************************************************************************
    Public Sub showImage(ByRef my_PictureBox As PictureBox, _
                        ByVal my_ImagePath As String, _
                        ByVal my_ImageFile As String, _
                        ByVal my_ImageURL As String, _
                        ByRef my_DwlImage As PictureBox, _
                        Optional ByRef my_NotImage As PictureBox = Nothing, _
                        Optional ByVal my_HideImage As Boolean = False, _
                        Optional ByRef my_ProgressBar As ProgressBar = Nothing, _
                        Optional ByVal my_CreateThumb As Boolean = True)
        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

        Dim Image_FileName As String
        Dim ImageThumb_FileName As String
        Dim CurrentCursor As Cursor

        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

        Try

            ' The box is made visible first; it is hidden again only on the no-image paths when
            ' my_HideImage is set.
            my_PictureBox.Visible = True
            Image_FileName = my_ImageFile
            ImageThumb_FileName = ""

            If my_ImageURL <> "" Then
                ' The extension is taken from the last four characters of the URL: file "abc" with
                ' a URL ending ".jpg" becomes "abc.jpg", while "abc.jpg" is left as is.
                If Not Image_FileName.ToUpper.EndsWith(Strings.Right(my_ImageURL, 4).ToUpper) Then Image_FileName &= Strings.Right(my_ImageURL, 4)
            End If

            ' A trailing backslash is ensured so that every concatenation below forms a path
            ' inside the folder.
            If Not my_ImagePath.EndsWith("\") Then my_ImagePath &= "\"

            ' With thumbnails on, "abc.jpg" is shown from "tmb_abc.jpg"; otherwise the full image
            ' file itself is loaded.
            If my_CreateThumb Then
                ImageThumb_FileName = my_ImagePath & "tmb_" & Image_FileName
            Else
                ImageThumb_FileName = my_ImagePath & Image_FileName
            End If

            'IF EMPTY IMAGE URL AND LOCAL IMAGE DOESNT EXISTS THEN SHOW NOIMAGE
            If my_ImageURL = "" And Not File.Exists(my_ImagePath & my_ImageFile) Then

                ' Nothing can be shown or downloaded when there is no URL and no file named
                ' my_ImageFile: the box is cleared, then hidden or given the "no image" picture.
                my_PictureBox.Image = Nothing
                my_PictureBox.Tag = ""
                If my_HideImage Then
                    my_PictureBox.Visible = False
                Else
                    If Not my_NotImage Is Nothing Then my_PictureBox.Image = my_NotImage.Image
                End If
                Exit Sub

            End If

            ' The folder is created before any download or resize writes into it.
            If Not Directory.Exists(my_ImagePath) Then Directory.CreateDirectory(my_ImagePath)

            ' Work is needed when either the thumbnail or the full image is missing; when both
            ' exist this block is skipped and the thumbnail is loaded directly.
            If Not File.Exists(ImageThumb_FileName) Or Not File.Exists(my_ImagePath & Image_FileName) Then

                If File.Exists(my_ImagePath & Image_FileName) Then

                    ' A MaximumSize width of 0 means no maximum is set, so the box's current size
                    ' is used as the resize target.
                    If my_PictureBox.MaximumSize.Width = 0 Then
                        Resize_Image(my_ImagePath & Image_FileName, my_PictureBox.Width, my_PictureBox.Height)
                    Else
                        Resize_Image(my_ImagePath & Image_FileName, my_PictureBox.MaximumSize.Width, my_PictureBox.MaximumSize.Height)
                    End If

                Else

                    'DWL IMAGE
                    Update_Status("Downloading image [" & Image_FileName & "]")

                    ' The "downloading" picture is shown and painted before the blocking download
                    ' starts.
                    If Not my_DwlImage Is Nothing Then
                        my_PictureBox.Image = my_DwlImage.Image
                        Application.DoEvents()
                    End If

                    CurrentCursor = Cursor
                    Cursor = Cursors.WaitCursor

                    ' The download result is not checked here; if no file arrives, the File.Exists
                    ' test below fails and the fallback image is used.
                    WEB_Download(my_ImageURL, my_ImagePath & Image_FileName, False, my_ProgressBar, True)

                    Cursor = CurrentCursor

                    my_PictureBox.Image = Nothing

                    '******************************************
                    'CREATE RESIZED SERIES
                    If my_CreateThumb Then
                        If my_PictureBox.MaximumSize.Width = 0 Then
                            Resize_Image(my_ImagePath & Image_FileName, my_PictureBox.Width, my_PictureBox.Height)
                        Else
                            Resize_Image(my_ImagePath & Image_FileName, my_PictureBox.MaximumSize.Width, my_PictureBox.MaximumSize.Height)
                        End If
                    End If

                    Update_Status()

                End If

            End If

            'LOAD THE IMAGE ON PICTUREBOX
            If File.Exists(ImageThumb_FileName) Then

                Try
                    ' The Tag keeps the full-size path, not the thumbnail path; the click handlers
                    ' pass it to ShowFull_Image and test it for "" before showing the image menu.
                    my_PictureBox.Image = Image.FromFile(ImageThumb_FileName)
                    my_PictureBox.Tag = my_ImagePath & Image_FileName
                    Application.DoEvents()
                Catch ex As Exception

                    ' A load failure is treated as a damaged full image: it is deleted so a later
                    ' call downloads it again, and the box is cleared.
                    Update_LOG("ERROR [Show_Image][" & ImageThumb_FileName & "]: " & ex.Message)

                    'DELETE WRONG IMAGE
                    Try
                        File.Delete(my_ImagePath & Image_FileName)
                    Catch ex1 As Exception
                        Update_LOG("ERROR [Show_Image.Delete][" & ImageThumb_FileName & "]: " & ex1.Message)
                    End Try

                    my_PictureBox.Image = Nothing
                    my_PictureBox.Tag = ""

                End Try

            Else
                my_PictureBox.Image = Nothing
                my_PictureBox.Tag = ""
            End If

            ' Final fallback for an empty box: hide it when requested, otherwise show the "no
            ' image" picture if one was passed.
            If my_PictureBox.Image Is Nothing And my_HideImage Then
                my_PictureBox.Visible = False
            ElseIf my_PictureBox.Image Is Nothing And Not my_NotImage Is Nothing Then
                my_PictureBox.Image = my_NotImage.Image
            End If


        Catch ex As Exception
            ' Any other error is only logged, and the picture box keeps whatever state it had
            ' reached.
            Update_LOG("ERROR: Show_Image() " & ex.Message)
        End Try

    End Sub

#End Region

#Region " A C T O R   I M A G E  M E N U "

    ''' <summary>
    ''' Left click opens the full-size image from the Tag with the actor as caption; other buttons
    ''' open CMS_Images for this box, without the thumbnail-copy item.
    ''' </summary>
    Private Sub PB_Cast_Actor_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_Cast_Actor.Click

        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

        Try

            If e.Button = MouseButtons.Left Then

                ShowFull_Image(CStr(PB_Cast_Actor.Tag), PRV_Selected_Actor)

            Else

                DAT_ImageMenu_Picture = PB_Cast_Actor
                TSM_Copy_ImgTmb.Visible = False

                ' DAT_ImageMenu_Picture, set just above, tells the menu which box it acts on; the
                ' 5-pixel offset puts the pointer inside the menu.
                CMS_Images.Show(Cursor.Position.X - 5, Cursor.Position.Y - 5)

            End If

        Catch ex As Exception

        End Try

    End Sub

#End Region


#Region " M O V I E   P O S T E R   M E N U "

    ''' <summary>
    ''' Right click offers the image menu only when an image is loaded and the Tag holds a path set
    ''' by showImage; fallback pictures leave the Tag empty, so CMS_NoImage is shown instead.
    ''' </summary>
    Private Sub PB_Movie_Poster_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_Movie_Poster.Click

        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

        Try

            If e.Button = MouseButtons.Left Then

                ShowFull_Image(CStr(PB_Movie_Poster.Tag), TB_Movie_Title.Text)

            Else

                If Not PB_Movie_Poster.Image Is Nothing And PB_Movie_Poster.Tag <> "" Then

                    DAT_ImageMenu_Picture = PB_Movie_Poster
                    ' Thumbnail copying is offered for posters, which have a tmb_ file, and is
                    ' hidden for the actor and backdrop menus.
                    TSM_Copy_ImgTmb.Visible = True

                    CMS_Images.Show(Cursor.Position.X - 5, Cursor.Position.Y - 5)

                Else

                    CMS_NoImage.Show(Cursor.Position.X - 5, Cursor.Position.Y - 5)

                End If

            End If

        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region " M O V I E   B A C K D R O P   M E N U "

    ''' <summary>
    ''' Same left/right click handling as the poster, with the thumbnail-copy item hidden.
    ''' </summary>
    Private Sub PB_Movie_Backdrop_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_Movie_Backdrop.Click

        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

        Try

            If e.Button = MouseButtons.Left Then

                ShowFull_Image(CStr(PB_Movie_Backdrop.Tag), TB_Movie_Title.Text)

            Else

                If Not PB_Movie_Backdrop.Image Is Nothing And PB_Movie_Backdrop.Tag <> "" Then

                    DAT_ImageMenu_Picture = PB_Movie_Backdrop
                    TSM_Copy_ImgTmb.Visible = False

                    CMS_Images.Show(Cursor.Position.X - 5, Cursor.Position.Y - 5)

                Else

                    CMS_NoImage.Show(Cursor.Position.X - 5, Cursor.Position.Y - 5)

                End If

            End If

        Catch ex As Exception

        End Try

    End Sub

#End Region


    ''' <summary>
    ''' Enter with text runs the search unless PRV_AlreadySearched is set; any other key, or Enter
    ''' on an empty box, clears the flag. PB_GetData_Click sets the flag only when nothing was
    ''' found, so a fruitless search is not repeated until another key is pressed.
    ''' </summary>
    Private Sub TB_SearchMovie_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TB_SearchMovie.KeyUp

        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

        If e.KeyCode = Keys.Enter And TB_SearchMovie.Text <> "" Then

            'EXECUTE ONLY ONE TIME THE SEARCH FUNCTION,
            'IF IT RAN, THE PRV_AlreadySearched FLAG IS SET TO TRUE 
            'BY THE SEARCH FUNCTION WHICH WILL RESET IT TO FALSE AT THE NEXT KEY PRESSED
            If Not PRV_AlreadySearched Then
                ' The click handler is called directly with Nothing arguments; it never reads
                ' sender or e.
                PB_GetData_Click(Nothing, Nothing)
            End If

        Else

            'RESET THE SEARCH FUNCTION EXERCUTION FLAG THAT ALLOWS
            'TO EXECUTE THE SEARCH FUNCTION ONLY ONE TIME
            PRV_AlreadySearched = False

        End If

    End Sub


#Region " T A B C O N T R O L   C A S T "


    Private Sub TabControl_Cast_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl_Cast.SelectedIndexChanged

        '****************************************************************************************************
        '****************************************************************************************************

        Dim SelectedStaffIndex As String = ""

        ' The selected cast row's Name serves as the staff key; with no selection it stays "" and
        ' the tab switch does nothing.
        If ListView_Cast.SelectedItems.Count > 0 Then
            If Not IsNothing(ListView_Cast.SelectedItems(0).Name) Then
                SelectedStaffIndex = ListView_Cast.SelectedItems(0).Name
            End If
        End If

        If TabControl_Cast.SelectedTab Is TabPage_Images _
        And SelectedStaffIndex <> "" Then

            'CLEAR IMAGES LOADED PREVIOUSLY
            PB_Images_01.Image = Nothing
            ' All twelve boxes are cleared and hidden first, so pictures of a previously shown
            ' actor do not linger in slots that Show_ActorImages does not fill.
            PB_Images_01.Visible = False
            PB_Images_02.Image = Nothing
            PB_Images_02.Visible = False
            PB_Images_03.Image = Nothing
            PB_Images_03.Visible = False
            PB_Images_04.Image = Nothing
            PB_Images_04.Visible = False
            PB_Images_05.Image = Nothing
            PB_Images_05.Visible = False
            PB_Images_06.Image = Nothing
            PB_Images_06.Visible = False
            PB_Images_07.Image = Nothing
            PB_Images_07.Visible = False
            PB_Images_08.Image = Nothing
            PB_Images_08.Visible = False
            PB_Images_09.Image = Nothing
            PB_Images_09.Visible = False
            PB_Images_10.Image = Nothing
            PB_Images_10.Visible = False
            PB_Images_11.Image = Nothing
            PB_Images_11.Visible = False
            PB_Images_12.Image = Nothing
            PB_Images_12.Visible = False

            Show_ActorImages(SelectedStaffIndex)

        End If

    End Sub

#End Region

End Class
