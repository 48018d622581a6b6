' Searches an online movie database for titles, either typed by the user or taken from video file
' names in a chosen folder, and lists the matches. Selected matches are then added to the local
' database after their XML data is downloaded. The scan handler and the manual search handler both
' reset PRV_SearchData and clear ListView_SearchMovie before calling searchMovies, which fills
' both from the query result. Adding a movie needs Download_Movie to succeed before Add_MovieToDB
' runs. Update_Status and showImage are shared helpers, and they call DoEvents so the form keeps
' painting during blocking web and file work.
Imports System.Data.OleDb
Imports System.Xml
Imports ICSharpCode.SharpZipLib.Zip
Imports ICSharpCode.SharpZipLib.Core
Imports System.ComponentModel
Imports System.Threading

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps each listed movie id to its overview text. It is created anew before each search or
    ''' scan, so an id already in it stops searchMovies from adding a second row. It must exist
    ''' before searchMovies runs; if it is Nothing, the call fails into its catch block and returns
    ''' False.
    ''' </summary>
    Private PRV_SearchData As Hashtable

#Region " ScanDir "

    ''' <summary>
    ''' Sends one web query for my_Movie and appends a row for each returned movie whose id is not
    ''' empty and not yet in PRV_SearchData. It returns True when at least one movie with an id came
    ''' back, even if every such id was already listed. It returns False when there is no response
    ''' or on any exception, which is logged.
    ''' </summary>
    Private Function searchMovies(ByVal my_Movie As String) As Boolean
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Shows the download placeholder in the banner while the request blocks; the DoEvents
            ' call below lets it paint first.
            PB_SearchBanner.Image = PB_DWL_Posters.Image
            Me.TB_SearchOverview.Text = ""
            System.Windows.Forms.Application.DoEvents()
            ' Fills the <search> and <language> placeholders of the query template. The title is
            ' URL-escaped, so "Blade Runner" is sent as "Blade%20Runner".
            Dim XML_Result As String = WEB_Get(DB_Mirror & DB_QueryMovie.Replace("<search>", Uri.EscapeDataString(my_Movie)).Replace("<language>", DB_Language), True)
            '
            If Not XML_Result Is Nothing Then
                ' Each movie element under the OpenSearchDescription root becomes one candidate
                ' row.
                Dim XML_Movie As XmlNodeList = readXMLdocument(XML_Result, "OpenSearchDescription/movies/movie")
                Dim search_found As Boolean = False 'is there a search result?
                Dim List_Search_CoverURL As String = "" 'image url
                Dim Search_CoverURL As String = "" 'image name
                Dim Search_Title As String = "" 'Searched movie name 
                Dim search_Released As String = "" 'Searched movie realease date 
                Dim movieID As String = ""
                Dim search_Overview As String = "" 'searched movie overview 
                '
                If XML_Movie Is Nothing = False Then
                    ' Each field is read in its own Try, so a missing element gives an empty
                    ' string instead of ending the loop.
                    For Each xMovie As XmlNode In XML_Movie
                        '
                        Try : movieID = readXML(xMovie, "id", "", False, "") : Catch ex As Exception : movieID = "" : End Try
                        '
                        Try : search_Overview = readXML(xMovie, "overview", "", False, "") : Catch ex As Exception : search_Overview = "" : End Try
                        '
                        If movieID <> "" Then
                            ' The flag is set before the duplicate check, so a result made only of
                            ' ids already listed still counts as found.
                            search_found = True
                            '
                            If Not PRV_SearchData.ContainsKey(movieID) Then
                                ' The id is the key, which is what prevents duplicate rows within
                                ' one scan or search.
                                PRV_SearchData.Add(movieID, search_Overview)
                                '
                                Dim objListItem As New System.Windows.Forms.ListViewItem
                                objListItem.Text = movieID
                                '
                                Try
                                    ' Both values are read from the poster image element of thumb
                                    ' size for this movie.
                                    Search_CoverURL = readXML(xMovie, "images/image[@type='poster' and @size='thumb']", "id", True, "")
                                    List_Search_CoverURL = readXML(xMovie, "images/image[@type='poster' and @size='thumb']", "url", True, "")
                                Catch ex As Exception : List_Search_CoverURL = "" : End Try
                                '
                                Try : Search_Title = readXML(xMovie, "name", "", False, "") : Catch ex As Exception : Search_Title = "" : End Try
                                Try : search_Released = readXML(xMovie, "released", "", False, "") : Catch ex As Exception : search_Released = "" : End Try
                                '
                                objListItem.Tag = Search_CoverURL & "|" & List_Search_CoverURL
                                ' Column order is id (item text), then title, then release date.
                                ' Button_Add_Movie_Click reads SubItems(1) as the title, so this
                                ' order must be kept.
                                objListItem.SubItems.Add(Search_Title)
                                objListItem.SubItems.Add(search_Released)
                                Me.ListView_SearchMovie.Items.Add(objListItem)
                            End If
                            ' Pumps messages once per valid movie, so the list repaints while long
                            ' results are processed.
                            System.Windows.Forms.Application.DoEvents()
                        End If
                    Next
                End If
                ' On a normal response the banner, cursor and status label are all reset before
                ' returning.
                PB_SearchBanner.Image = Nothing
                Me.Cursor = Cursors.Default
                '
                Lbl_Status.Text = ""
                Return search_found
            End If
            '
        Catch ex As Exception
            ' Any failure during the query or parsing is logged. The UI is then reset the same way
            ' and the search reports no result.
            Update_LOG("ERROR [searchMovies(" & my_Movie & ")] [" & ex.Message & "]", True)
            PB_SearchBanner.Image = Nothing
            Me.Cursor = Cursors.Default
            '
            Lbl_Status.Text = ""
            Return False
        End Try
        ' No answer from the web: the banner and the cursor are reset as well.
        PB_SearchBanner.Image = Nothing
        Me.Cursor = Cursors.Default
        Return False
    End Function

#End Region

    ''' <summary>
    ''' Scans a chosen folder and its subfolders for video files. Each file name is turned into a
    ''' search phrase, and found movies are added to the shared result list. The same handler serves
    ''' both the picture box and its label.
    ''' </summary>
    Private Sub PB_ScanDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_ScanDir.Click, Label_ScanDir.Click
        Try
            ' While the program is still loading, only a message is shown.
            If PRG_Loading Then show_LoadingMsg() : Exit Sub
            '
            If Me.FolderBrowserDialog_Movie.ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.TabControl_Tv.SelectedTab = Me.TabPage_AddSeries
                ' A fresh table, so ids from an earlier search do not suppress rows in this scan.
                Me.PRV_SearchData = New Hashtable
                '
                Do Until Me.ListView_SearchMovie.Items.Count = 0
                    ' Removing index 0 until the count is zero empties the list.
                    Me.ListView_SearchMovie.Items(0).Remove()
                Loop
                '
                Dim my_Path As String = FolderBrowserDialog_Movie.SelectedPath
                Dim my_FileName As String = ""
                ' Each extension is enclosed in pipes so the test on the matching line checks a
                ' whole token. ".MP4" matches "|.MP4|", but ".MP" does not, because "|.MP|" is not
                ' in the list. A file with no extension produces "||", which never occurs.
                Dim my_ExtensionList As String = "|.AVI|.MKV|.MOV|.WMV|.WMP|.WM|.ASF|.MPG|.MPEG|.MPE|.M1V|.M2V|.MPV2|.MP2V|.TS|.TP|.TPR|.PVA|.M2TS|.M2T|.MTS|.EVO|.M2P|.MP4|.M4V|.MP4V|.MPV4|.HDMOV|.3GP|.3GPP|.OGM|.OGV|.DIVX|.VP6|.RMVB|.AMV|"
                Dim my_ListFound As New Hashtable
                '
                If IO.Directory.Exists(my_Path) Then
                    ' AllDirectories includes every subfolder, so the total shown to the user
                    ' counts all files found, not just video files.
                    Dim my_Files() As String = IO.Directory.GetFiles(my_Path, "*.*", IO.SearchOption.AllDirectories)
                    If my_Files.Length = 0 Then
                        MessageBox.Show("The directory is empty!", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                    '
                    If MessageBox.Show("Total files found: " & my_Files.Length & vbNewLine & vbNewLine & _
                                       "Are you sure do you want to continue?", PRG_Name, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.No Then Exit Sub
                    '
                    Me.GroupBox_Wait.Visible = True
                    '
                    For Each my_FileName In my_Files
                        ' The extension is upper-cased, so ".mkv" and ".MKV" both match.
                        If InStr(my_ExtensionList, "|" & System.IO.Path.GetExtension(my_FileName).ToUpper & "|") > 0 Then
                            my_FileName = System.IO.Path.GetFileNameWithoutExtension(my_FileName)
                            ' Dots and underscores become spaces; "The.Matrix_1999.mkv" becomes
                            ' "The Matrix 1999".
                            my_FileName = my_FileName.Replace(".", " ").Replace("_", " ")
                            '
                            If Not my_ListFound.ContainsKey(my_FileName) Then
                                ' Value and key are the same; only the key is used.
                                my_ListFound.Add(my_FileName, my_FileName)
                                '
                                Do
                                    ' Drops the last word after each failed search until one
                                    ' succeeds or a single word is left. "The Matrix 1999" is
                                    ' tried, then "The Matrix", then "The", and the loop then
                                    ' stops.
                                    Update_Status(my_FileName & ": " & DBNET_MsgSearch)
                                    ' searchMovies returns True even when every returned id was
                                    ' already listed, which also ends the trimming.
                                    If searchMovies(my_FileName) Then Exit Do
                                    If InStr(my_FileName, " ") > 0 Then
                                        ' InStrRev finds the last space. For "The Matrix 1999"
                                        ' that is position 11, so Left keeps the first 10
                                        ' characters, "The Matrix".
                                        my_FileName = Strings.Left(my_FileName, InStrRev(my_FileName, " ") - 1)
                                    Else : Exit Do
                                    End If
                                    System.Windows.Forms.Application.DoEvents()
                                Loop
                            End If
                        End If
                    Next
                    '
                    Me.GroupBox_Wait.Visible = False
                    ' Called with no arguments, it clears the status label and its alert state.
                    Update_Status()
                    '
                    If Me.ListView_SearchMovie.Items.Count = 0 Then
                        ' The check uses the list itself, so a scan that only found ids added
                        ' earlier in the same scan still counts as a success.
                        MessageBox.Show("No movies found!", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                Else
                    MessageBox.Show("Directory not found!", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If
        Catch ex As Exception
            'Hide wait
            Me.GroupBox_Wait.Visible = False
            Update_LOG("ERROR [PB_ScanDir_Click] [" & ex.Message & "]", False)
        End Try
    End Sub

    ''' <summary>
    ''' Runs a manual search on the typed title. The outer Finally restores the cursor and clears
    ''' the status on every exit, including the early Exit Sub and after a logged error.
    ''' </summary>
    Private Sub PB_GetData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_GetData.Click
        Try
            Try
                If PRG_Loading Then show_LoadingMsg() : Exit Sub
                ' The trimmed text is written back, so the box shows exactly what was searched and
                ' a title of only spaces is rejected.
                Me.TB_SearchMovie.Text = Trim(Me.TB_SearchMovie.Text)
                If Me.TB_SearchMovie.Text = "" Then
                    MessageBox.Show("Insert a movie title to search!", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                Else : Lbl_Status.Text = DBNET_MsgSearch
                End If
                ' The list and PRV_SearchData are both reset before the search, as in the scan
                ' handler.
                Do Until Me.ListView_SearchMovie.Items.Count = 0
                    Me.ListView_SearchMovie.Items(0).Remove()
                Loop
                '
                Me.PRV_SearchData = New Hashtable
                '
                If Not searchMovies(Me.TB_SearchMovie.Text) Then
                    ' For any language other than English, the message also suggests searching by
                    ' the English title.
                    If DB_Language = "en" Then
                        MessageBox.Show("Movie not found, please refine your search.", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else : MessageBox.Show("Movie not found, please refine your search." & vbNewLine & vbNewLine & _
                                           "If you have inserted the movie name in your local language, try to search it using the Engligh title." & vbNewLine & vbNewLine & _
                                           "If movies data are available also in your language, them will be shown in the result box.", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                    '
                    Me.PRV_AlreadySearched = True
                End If
                '
            Catch ex As Exception
                Update_LOG("ERROR [PB_GetData] [" & ex.Message & "]", True)
            End Try
        Finally
            Me.Cursor = Cursors.Default
            Lbl_Status.Text = ""
        End Try
    End Sub

#Region " Add to DB "

    ''' <summary>
    ''' Adds every selected result to the database under the chosen category. Checks run in this
    ''' order: a selection exists, then a category is given, then CheckDBState. Each movie is
    ''' downloaded, added, and followed by a tree and category refresh.
    ''' </summary>
    Private Sub Button_Add_Movie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_Add_Movie.Click, Button_Add_Movie.Click
        Try
            Dim Movies_Selected As ListView.SelectedListViewItemCollection = Me.ListView_SearchMovie.SelectedItems
            '
            If Movies_Selected.Count = 0 Then
                MessageBox.Show("Search and select a movie!", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            ' The trimmed value is written back, so a category of only spaces counts as empty.
            Me.CB_Category.Text = Trim(CB_Category.Text)
            If CB_Category.Text = "" Then
                MessageBox.Show("Select or enter a category!", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            '
            If Not CheckDBState() Then Exit Sub
            '
            Dim Movie_Added As Boolean = False
            ' Counts successful adds for the closing summary.
            Dim Movies_Added As Integer = 0
            '
            Me.GroupBox_Wait.Visible = True
            '
            Dim MovieID As String : Dim MovieTitle As String
            Dim MovieCategory As String
            Dim AddResult As Boolean
            '
            For Sel As Integer = 0 To Movies_Selected.Count - 1 'Seleziona gli elementi da aggiungere
                ' Reads the id from the item text and the title from the second column, in the
                ' layout searchMovies builds.
                MovieID = Movies_Selected(Sel).Text
                MovieTitle = Movies_Selected(Sel).SubItems(1).Text
                MovieCategory = CB_Category.Text
                AddResult = False
                ' The movie XML must be on disk before Add_MovieToDB runs. A failed download
                ' skips only this movie and the loop goes on.
                If Download_Movie(MovieID) Then
                    Update_Status("Updating DB... please wait...")
                    If FILTER_Text <> "" Then PB_Search_Movie_Click(Nothing, Nothing)
                    ' AddResult stays False whenever the download failed, so the refresh steps
                    ' below are skipped for that movie.
                    AddResult = Add_MovieToDB(MovieID, MovieTitle, MovieCategory)
                    '
                    Update_Status()
                    If AddResult Then
                        ' These steps run only after Add_MovieToDB reports success. The categories
                        ' are saved to XML and then reloaded.
                        Delete_Movie(MovieID, True)
                        Refresh_MovieTree(MovieID, False)
                        DB_Categories_SaveXML(False)
                        Refresh_Categories()
                        ' Each loop pass reads CB_Category.Text again. Setting it back to the
                        ' saved value keeps the remaining selected movies on the same category
                        ' after the refresh.
                        CB_Category.Text = MovieCategory
                        Movie_Added = True
                        Movies_Added += 1
                        Update_Status("Movie [" & MovieTitle & "] has been added to database")
                    End If
                End If
            Next
            '
            GroupBox_Wait.Visible = False
            ' The summary appears only when more than one movie was selected and at least one was
            ' added. For example, 3 selected and 2 added shows "2 movies added to database"; a
            ' single add keeps its own message.
            If Movie_Added And Movies_Selected.Count > 1 Then Update_Status(Movies_Added & " movies added to database")
            ' The form title is refreshed only when the database actually changed.
            If Movie_Added Then set_FormTitle()
            '
        Catch ex As Exception
            Update_LOG("ERROR [Button_Add_Movie_Click] [" & ex.Message & "]", True)
            Me.GroupBox_Wait.Visible = False
        End Try
    End Sub

#End Region

#Region " Common Function "

    ''' <summary>
    ''' Sets the status label; with no arguments it clears it. Error mode turns on Timer_Alert,
    ''' while normal mode turns it off and restores the label's colour and icon, so any normal call
    ''' ends an alert. All exceptions are ignored.
    ''' </summary>
    Sub Update_Status(Optional ByVal my_Message As String = "", Optional ByVal my_IsErr As Boolean = False)
        Try
            If my_IsErr Then 'Error showing
                ' Cuts the error text at the first "[". "Bad id [x]" becomes "ERROR: Bad id ", and
                ' a message that starts with "[" leaves just "ERROR: ".
                If InStr(my_Message, "[") > 0 Then my_Message = Strings.Left(my_Message, InStr(my_Message, "[") - 1)
                Timer_Alert.Enabled = True
                Lbl_Status.Text = "ERROR: " & my_Message
            Else
                Timer_Alert.Enabled = False
                Lbl_Status.Text = my_Message
                Lbl_Status.BackColor = Color.Gainsboro
                Lbl_Status.Image = Label_EpOverview.Image
            End If
            ' Pumps messages so the new text shows even during blocking work.
            System.Windows.Forms.Application.DoEvents()
        Catch ex As Exception
        End Try
    End Sub

#End Region '--------------------------------------------------------------------------------------------------------

#Region " Internet "

    ''' <summary>
    ''' Downloads one movie's XML into DB_PATH_Movies as "&lt;id&gt;.xml", or as "&lt;id&gt;-en.xml"
    ''' in English when my_Download_EN is set. It returns True on success. On failure it logs the
    ''' error, shows it as a status error and returns False. The earlier cursor is restored on
    ''' success, and the default cursor on failure.
    ''' </summary>
    Public Function Download_Movie(ByVal my_MovieID As String, Optional ByVal my_Download_EN As Boolean = False) As Boolean
        Try
            Dim oldCursor As Cursor = Me.Cursor
            '
            Me.Cursor = Cursors.WaitCursor
            ' A separate variable, so the English request does not change DB_Language.
            Dim Current_Language As String = DB_Language
            Dim my_FileName As String
            '
            If my_Download_EN Then
                Current_Language = "en"
                my_FileName = Module_MovieDB.DB_PATH_Movies & my_MovieID & "-en.xml"
            Else
                my_FileName = Module_MovieDB.DB_PATH_Movies & my_MovieID & ".xml"
            End If
            '
            If IO.File.Exists(my_FileName) Then
                Try
                    ' Any existing file is deleted first. If it cannot be deleted, no download is
                    ' attempted and the error names the id.
                    IO.File.Delete(my_FileName)
                Catch ex As Exception : Throw New Exception("cannot delete movies data " & my_MovieID & ".xml")
                End Try
            End If
            '
            If WEB_Download(DB_Mirror & _
                            DB_GetMovie.Replace("<id>", my_MovieID).Replace("<language>", Current_Language), _
                            my_FileName, False, Nothing, False, False) Is Nothing Then
                ' A Nothing result from WEB_Download is treated as a failed download.
                Throw New Exception("cannot download movies data from " & DB_Mirror)
            End If
            '
            Me.Cursor = oldCursor
            Return True
        Catch ex As Exception
            Update_LOG("ERROR [Download_Movie] [" & ex.Message & "]", False)
            Update_Status(ex.Message, True)
            Me.Cursor = Cursors.Default
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Works like Download_Movie for one actor, saving "actor-&lt;id&gt;.xml" under DB_PATH_Actors,
    ''' always in DB_Language. It also clears the status on success.
    ''' </summary>
    Public Function Download_Actor(ByVal my_ActorID As String) As Boolean
        Try
            Dim oldCursor As Cursor = Me.Cursor
            '
            Me.Cursor = Cursors.WaitCursor
            '
            If IO.File.Exists(Module_MovieDB.DB_PATH_Actors & "actor-" & my_ActorID & ".xml") Then
                Try
                    IO.File.Delete(Module_MovieDB.DB_PATH_Actors & "actor-" & my_ActorID & ".xml")
                Catch ex As Exception : Throw New Exception("cannot delete actor data " & my_ActorID & ".xml")
                End Try
            End If
            '
            If WEB_Download(DB_Mirror & _
                            DB_GetActor.Replace("<id>", my_ActorID).Replace("<language>", DB_Language), _
                            Module_MovieDB.DB_PATH_Actors & "actor-" & my_ActorID & ".xml", False, Nothing, False, False) Is Nothing Then
                Throw New Exception("cannot download actor data from " & DB_Mirror)
            End If
            '
            Me.Cursor = oldCursor
            Update_Status()
            Return True
        Catch ex As Exception
            Update_LOG("ERROR [Download_Actor] [" & ex.Message & "]", False)
            Update_Status(ex.Message, True)
            Me.Cursor = Cursors.Default
            Return False
        End Try
    End Function

#End Region

#Region " Images "
    ''' <summary>
    ''' Shows an image in my_PictureBox, using a "tmb_" thumbnail when my_CreateThumb is set and
    ''' downloading the full image when it is not on disk. After a successful load the Tag holds the
    ''' full image path; otherwise it is empty, which the click handlers check. It returns False
    ''' only when a download fails, and True in the no-image case.
    ''' </summary>
    Public Function showImage(ByRef my_PictureBox As System.Windows.Forms.PictureBox, _
                              ByVal my_ImagePath As String, ByVal my_ImageFile As String, ByVal my_ImageURL As String, ByRef my_DwlImage As System.Windows.Forms.PictureBox, _
                              Optional ByRef my_NotImage As System.Windows.Forms.PictureBox = Nothing, Optional ByVal my_HideImage As Boolean = False, _
                              Optional ByRef my_ProgressBar As System.Windows.Forms.ProgressBar = Nothing, _
                              Optional ByVal my_CreateThumb As Boolean = True) As Boolean
        Try
            Dim Image_ThumbName As String
            '
            my_PictureBox.Visible = True
            Image_ThumbName = my_ImageFile
            '
            Dim Image_Thumb As String = "" 'Thumbnail path
            '
            Dim result As Boolean = True
            '
            If my_ImageURL <> "" Then 'Est image name from url
                ' Adds the URL's last four characters when the name does not already end with
                ' them; a name of "55" and a URL ending in ".jpg" give "55.jpg".
                If Not Image_ThumbName.ToUpper.EndsWith(Strings.Right(my_ImageURL, 4).ToUpper) Then Image_ThumbName &= Strings.Right(my_ImageURL, 4)
            End If
            '
            If Not my_ImagePath.EndsWith("\") Then my_ImagePath &= "\"
            '
            If my_CreateThumb Then
                ' Without a thumbnail, the displayed file is the downloaded image itself.
                Image_Thumb = my_ImagePath & "tmb_" & Image_ThumbName
            Else : Image_Thumb = my_ImagePath & Image_ThumbName
            End If
            '
            If my_ImageURL = "" And Not IO.File.Exists(my_ImagePath & my_ImageFile) Then
                ' With no URL and no local file there is nothing to show. The box is hidden or
                ' given the placeholder image, and the call still returns True.
                my_PictureBox.Image = Nothing
                my_PictureBox.Tag = ""
                If my_HideImage Then my_PictureBox.Visible = False Else : If Not my_NotImage Is Nothing Then my_PictureBox.Image = my_NotImage.Image
                Return True
            End If
            '
            If Not IO.Directory.Exists(my_ImagePath) Then IO.Directory.CreateDirectory(my_ImagePath)
            '
            If Not IO.File.Exists(Image_Thumb) Or Not IO.File.Exists(my_ImagePath & Image_ThumbName) Then 'Create thumbnail
                ' Rebuilds the thumbnail when either file is missing. If the full image exists, it
                ' is resized to MaximumSize when that is set, and otherwise to the box's current
                ' size.
                If IO.File.Exists(my_ImagePath & Image_ThumbName) Then 'Create from file
                    If my_PictureBox.MaximumSize.Width = 0 Then
                        Resize_Image(my_ImagePath & Image_ThumbName, my_PictureBox.Width, my_PictureBox.Height)
                    Else : Resize_Image(my_ImagePath & Image_ThumbName, my_PictureBox.MaximumSize.Width, my_PictureBox.MaximumSize.Height)
                    End If
                Else 'Downlaod and create
                    ' Reached when the full image is not on disk, so it must be fetched from
                    ' my_ImageURL.
                    Update_Status("Downloading image [" & Image_ThumbName & "]")
                    '
                    If Not my_DwlImage Is Nothing Then
                        ' The optional download placeholder is shown while the request blocks.
                        my_PictureBox.Image = my_DwlImage.Image
                        System.Windows.Forms.Application.DoEvents()
                    End If
                    '
                    Dim oldCursor As Cursor = Me.Cursor
                    '
                    Me.Cursor = Cursors.WaitCursor
                    '
                    If WEB_Download(my_ImageURL, my_ImagePath & Image_ThumbName, False, my_ProgressBar, False, False) Is Nothing Then
                        ' A failed download only sets the result; the display step below still
                        ' runs and clears the box if no thumbnail exists.
                        result = False
                    Else
                        my_PictureBox.Image = Nothing
                        ' The resize runs only when a thumbnail is wanted, using the same size
                        ' rule as for an existing file.
                        If my_CreateThumb Then
                            If my_PictureBox.MaximumSize.Width = 0 Then
                                Resize_Image(my_ImagePath & Image_ThumbName, my_PictureBox.Width, my_PictureBox.Height)
                            Else : Resize_Image(my_ImagePath & Image_ThumbName, my_PictureBox.MaximumSize.Width, my_PictureBox.MaximumSize.Height)
                            End If
                        End If
                    End If

                    Me.Cursor = oldCursor
                    Update_Status()
                End If
            End If
            '
            If IO.File.Exists(Image_Thumb) Then 'Show Thumbnail
                Try
                    ' The image is loaded from the full path of the thumbnail. The Tag receives
                    ' the full image path for the full-size viewer.
                    my_PictureBox.Image = System.Drawing.Image.FromFile(IO.Path.GetFullPath(Image_Thumb))
                    my_PictureBox.Tag = my_ImagePath & Image_ThumbName
                    System.Windows.Forms.Application.DoEvents()
                Catch ex As Exception
                    ' If loading fails, the full image is deleted so a later call downloads it
                    ' again, and the box is cleared.
                    Update_LOG("ERROR [Show_Image][" & Image_Thumb & "]: " & ex.Message, False)
                    '
                    Try : IO.File.Delete(my_ImagePath & Image_ThumbName)
                    Catch ex2 As Exception : Update_LOG("ERROR [Show_Image.Delete][" & Image_Thumb & "]: " & ex2.Message, False)
                    End Try
                    '
                    my_PictureBox.Image = Nothing
                    my_PictureBox.Tag = ""
                End Try
            Else
                my_PictureBox.Image = Nothing
                my_PictureBox.Tag = ""
            End If
            '
            If my_PictureBox.Image Is Nothing And my_HideImage Then my_PictureBox.Visible = False Else : If my_PictureBox.Image Is Nothing And Not my_NotImage Is Nothing Then my_PictureBox.Image = my_NotImage.Image
            ' Before returning, an empty box is hidden or given the placeholder image, as the
            ' caller asked.
            Return result
            '
        Catch ex As Exception
            ' On an unexpected error it only logs, and the function returns its default value,
            ' False.
            Update_LOG("ERROR [Show_Image] [" & ex.Message & "]", False)
        End Try
    End Function

    ''' <summary>
    ''' A left click opens the full image from the Tag path. Any other button opens the image menu
    ''' next to the cursor, with the thumbnail-copy item hidden. DAT_ImageMenu_Picture records which
    ''' box the menu acts on.
    ''' </summary>
    Private Sub PB_Cast_Actor_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_Cast_Actor.Click
        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then
                ShowFull_Image(PB_Cast_Actor.Tag, PRV_Selected_Actor)
            Else
                DAT_ImageMenu_Picture = PB_Cast_Actor
                TSM_Copy_ImgTmb.Visible = False
                CMS_Images.Show(System.Windows.Forms.Cursor.Position.X - 5, System.Windows.Forms.Cursor.Position.Y - 5)
            End If
        Catch ex As Exception
            Update_LOG("ERROR [PB_Cast_Actor_Click] [" & ex.Message & "]", False)
        End Try
    End Sub

    ''' <summary>
    ''' A left click opens the full poster, titled with the movie title. Other buttons open the
    ''' image menu only when an image and a Tag path exist; otherwise they open the no-image menu.
    ''' </summary>
    Private Sub PB_Movie_Poster_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_Movie_Poster.Click
        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then
                ShowFull_Image(Me.PB_Movie_Poster.Tag, Me.TB_Movie_Title.Text)
            Else
                If Not Me.PB_Movie_Poster.Image Is Nothing And Me.PB_Movie_Poster.Tag <> "" Then
                    DAT_ImageMenu_Picture = Me.PB_Movie_Poster
                    TSM_Copy_ImgTmb.Visible = True
                    CMS_Images.Show(System.Windows.Forms.Cursor.Position.X - 5, System.Windows.Forms.Cursor.Position.Y - 5)
                Else : CMS_NoImage.Show(System.Windows.Forms.Cursor.Position.X - 5, System.Windows.Forms.Cursor.Position.Y - 5)
                End If
            End If
        Catch ex As Exception
            Update_LOG("ERROR [PB_Movie_Poster_Click] [" & ex.Message & "]", False)
        End Try
    End Sub
#End Region


End Class
