' Handles clicks and tab switches on the movie, cast, poster, fanart and video pages of the main
' form. A tab change works out the current movie ID, from the title box's Tag or else from the
' selected tree node, and passes it to Show_Posters or Show_Fanart. Those routines read the
' movie's cached XML, split its original-size images into pages of six and hand each slot to
' showImage. The page state lives in the PRV_Posters_* and PRV_Fanart_* fields, which the show
' routines and the Prev/Next handlers share. A right-click stores the clicked picture box in
' DAT_ImageMenu_Picture before CMS_Images opens, so the menu knows which image it acts on.
Imports System.Xml
Imports System.Windows.Forms
Imports System.Drawing
Imports System.IO

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

#Region "********** Movie Tab **********"

    ''' <summary>
    ''' The backdrop's Tag holds the image path, so an empty Tag means there is nothing to open or
    ''' copy.
    ''' </summary>
    Private Sub PB_Movie_Backdrop_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_Movie_Backdrop.Click
        Try
            ' A left click opens the full image. Any other button opens the image menu when both
            ' an image and a path are present, and the no-image menu otherwise.
            If e.Button = Windows.Forms.MouseButtons.Left Then
                ShowFull_Image(PB_Movie_Backdrop.Tag, TB_Movie_Title.Text)
            ElseIf PB_Movie_Backdrop.Image IsNot Nothing And PB_Movie_Backdrop.Tag <> "" Then
                DAT_ImageMenu_Picture = PB_Movie_Backdrop
                ' The backdrop has no thumbnail entry, so the copy-thumbnail item is hidden here,
                ' while the poster and fanart handlers show it.
                TSM_Copy_ImgTmb.Visible = False
                ' The menu opens 5 pixels up and left of the cursor, so the pointer starts inside
                ' it.
                CMS_Images.Show(Cursor.Position.X - 5, Cursor.Position.Y - 5)
            Else
                CMS_NoImage.Show(Cursor.Position.X - 5, Cursor.Position.Y - 5)
            End If
        Catch ex As Exception
            Update_LOG("ERROR [PB_Movie_Backdrop_Click] [" & ex.Message & "]", False)
        End Try
    End Sub

    Private Sub TB_SearchMovie_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TB_SearchMovie.KeyUp
        ' Enter with text runs the same search as the get-data button. While PRV_AlreadySearched
        ' is True, Enter does nothing.
        If e.KeyCode = Keys.Enter And TB_SearchMovie.Text <> "" Then
            If PRV_AlreadySearched = False Then PB_GetData_Click(Nothing, Nothing)
        Else
            ' Any other key release, or Enter on an empty box, clears the flag, so the next Enter
            ' searches again.
            PRV_AlreadySearched = False
        End If
    End Sub

#End Region

#Region "*********** Cast Tab ************"

    Private Sub TabControl_Cast_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl_Cast.SelectedIndexChanged
        Dim my_CastID As String = ""
        ' The selected cast item's Name serves as the actor ID. With no selection the ID stays
        ' empty and nothing loads.
        If ListView_Cast.SelectedItems.Count > 0 AndAlso IsNothing(ListView_Cast.SelectedItems(0).Name) = False Then my_CastID = ListView_Cast.SelectedItems(0).Name
        If TabControl_Cast.SelectedTab Is TabPage_Images And my_CastID <> "" Then
            ' All twelve actor image boxes are emptied and hidden before the new actor's images
            ' load, so no images from the previous actor stay on screen.
            PB_Images_01.Image = Nothing : PB_Images_01.Visible = False
            PB_Images_02.Image = Nothing : PB_Images_02.Visible = False
            PB_Images_03.Image = Nothing : PB_Images_03.Visible = False
            PB_Images_04.Image = Nothing : PB_Images_04.Visible = False
            PB_Images_05.Image = Nothing : PB_Images_05.Visible = False
            PB_Images_06.Image = Nothing : PB_Images_06.Visible = False
            PB_Images_07.Image = Nothing : PB_Images_07.Visible = False
            PB_Images_08.Image = Nothing : PB_Images_08.Visible = False
            PB_Images_09.Image = Nothing : PB_Images_09.Visible = False
            PB_Images_10.Image = Nothing : PB_Images_10.Visible = False
            PB_Images_11.Image = Nothing : PB_Images_11.Visible = False
            PB_Images_12.Image = Nothing : PB_Images_12.Visible = False

            Show_ActorImages(my_CastID)
        End If
    End Sub

#End Region

#Region "********** Movie Tabs **********"

    ''' <summary>
    ''' Runs on every tab switch. Each page reloads its content for the current movie rather than
    ''' keeping what it showed before.
    ''' </summary>
    Private Sub TabControl_Tv_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl_Tv.SelectedIndexChanged
        Try
            Dim my_MovieID As String = ""

            ' In netbook mode the cast tab control is moved to a fixed vertical position, keeping
            ' its horizontal position.
            If PRG_NetbookMode Then TabControl_Cast.Location = New Point(TabControl_Cast.Location.X, 171)

            'Poster/Fanart Controls
            Try
                ' The title box's Tag holds the movie ID when one is set. Otherwise the ID is the
                ' part of the selected tree node's Tag before the first backslash.
                If TB_Movie_Title.Tag = "" Then
                    Dim MyNodeSplit() As String = TreeView_TV.SelectedNode.Tag.Split("\")
                    my_MovieID = MyNodeSplit(0)
                Else
                    my_MovieID = TB_Movie_Title.Tag
                End If
            Catch ex As Exception
                ' With no selected node the lookup throws, and the ID falls back to empty, which
                ' makes Show_Posters and Show_Fanart return at once.
                my_MovieID = ""
            End Try

            ' Going to the posters page empties the fanart boxes, and going to the fanart page
            ' empties the poster boxes.
            If TabControl_Tv.SelectedTab Is TabPage_Posters Then
                'Clear Fanart Images
                PB_Fanart_1.Image = Nothing : PB_Fanart_1.Visible = False
                PB_Fanart_2.Image = Nothing : PB_Fanart_2.Visible = False
                PB_Fanart_3.Image = Nothing : PB_Fanart_3.Visible = False
                PB_Fanart_4.Image = Nothing : PB_Fanart_4.Visible = False
                PB_Fanart_5.Image = Nothing : PB_Fanart_5.Visible = False
                PB_Fanart_6.Image = Nothing : PB_Fanart_6.Visible = False

                Show_Posters(my_MovieID)
            ElseIf TabControl_Tv.SelectedTab Is TabPage_Fanart Then
                'Clear Poster Images
                PB_Posters_1.Image = Nothing : PB_Posters_1.Visible = False
                PB_Posters_2.Image = Nothing : PB_Posters_2.Visible = False
                PB_Posters_3.Image = Nothing : PB_Posters_3.Visible = False
                PB_Posters_4.Image = Nothing : PB_Posters_4.Visible = False
                PB_Posters_5.Image = Nothing : PB_Posters_5.Visible = False
                PB_Posters_6.Image = Nothing : PB_Posters_6.Visible = False

                Show_Fanart(my_MovieID)
            ElseIf TabControl_Tv.SelectedTab Is TabPage_Video Then
                Try
                    'clear
                    Label_Video_Series.Text = ""
                    ' The labels and the browser are reset first, so a failure further down leaves
                    ' a blank page instead of the previous movie's trailer.
                    Label_Video_URL.Text = "Youtube URL: ----" : Label_Video_URL.Tag = ""
                    ' The browser is sized to match the 528x330 iframe written into it below.
                    WebBrowser_Video.Size = New Point(528, 330)
                    WebBrowser_Video.Location = New Point(8, 30)

                    If TreeView_TV.SelectedNode IsNot Nothing = True Then
                        ' TB_Movie_Tagline.Tag caches the trailer URL. Once it is set, later
                        ' visits to this tab skip the download.
                        If TB_Movie_Tagline.Tag = "" Then
                            ' With a non-English database language the trailer is not filled in
                            ' yet, so the English record is fetched to find it.
                            If DB_Language.ToUpper <> "EN" Then
                                Try
                                    Dim my_MovieList As XmlNodeList = Nothing
                                    Dim my_MovieNode As XmlNode = Nothing

                                    If Directory.Exists(DB_PATH & "temp\") = False Then Directory.CreateDirectory(DB_PATH & "temp\")
                                    ' The <id> and <language> placeholders in the DB_GetMovie
                                    ' template are filled in, and the result goes to temp\<id>.xml
                                    ' under DB_PATH.
                                    WEB_Download(DB_Mirror & DB_GetMovie.Replace("<id>", my_MovieID).Replace("<language>", "en"), DB_PATH & "temp\" & my_MovieID & ".xml", False, Nothing, False, False)
                                    my_MovieList = readXMLdocument(DB_PATH & "temp\" & my_MovieID & ".xml", "OpenSearchDescription/movies/movie")
                                    If IsNothing(my_MovieList) = False Then
                                        my_MovieNode = my_MovieList.Item(0)
                                        ' The trailer element of the first movie node is stored in
                                        ' the Tag cache. If the element is missing, the Tag stays
                                        ' empty and the no-trailer text is shown.
                                        TB_Movie_Tagline.Tag = readXML(my_MovieNode, "trailer", "", False, "")
                                    End If
                                Catch ex As Exception
                                    Update_LOG("ERROR [TabControl_Tv.TabPage_Video] [" & ex.Message & "]", False)
                                End Try
                            End If
                        End If

                        If TB_Movie_Tagline.Tag <> "" Then
                            Dim my_Trailer As String = TB_Movie_Tagline.Tag
                            Dim my_youtubeID As String = ""

                            Label_Video_Series.Text = TB_Movie_Title.Text
                            Label_Video_URL.Text = "Trailer URL: " & my_Trailer
                            Label_Video_URL.Tag = my_Trailer
                            ' The YouTube ID is the address's v parameter. For example,
                            ' "...watch?feature=player&v=abc123&t=5" gives "abc123". For non-YouTube
                            ' URLs, or with no v parameter, the ID stays empty.
                            If InStr(my_Trailer, "youtube.com") > 0 Then my_youtubeID = System.Text.RegularExpressions.Regex.Match(my_Trailer, "[?&]v=([\w-]+)").Groups(1).Value
                            ' The trailer plays through an embedded YouTube player. For a
                            ' non-YouTube trailer the ID is empty, so the embed address has no
                            ' video ID.
                            WebBrowser_Video.DocumentText = "<body style='margin: 0px 0px 0px 0px;'><iframe width=""528"" height=""330"" src=""http://www.youtube.com/embed/" & my_youtubeID & "?rel=0"" frameborder=""0"" allowfullscreen></iframe></body>"
                        Else
                            ' When no trailer is found, the label says so and the browser is
                            ' cleared.
                            Label_Video_Series.Text = "no trailer available for " & TB_Movie_Title.Text
                            WebBrowser_Video.DocumentText = ""
                        End If
                    Else
                        ' With no tree node selected, a centred prompt is shown instead of a
                        ' player.
                        WebBrowser_Video.DocumentText = "<body style='margin: 0px 0px 0px 0px;'><p style='font-size:16px; font-family:Arial; text-align:center;'>Select a movie!</p></body>"
                    End If
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception
            Update_LOG("ERROR [TabControl_Tv] [" & ex.Message & "]", False)
        End Try
    End Sub

    ''' <summary>
    ''' Shows one page of up to six original-size posters. An empty ID does nothing, and a movie
    ''' with no poster entries leaves the boxes and the page label unchanged.
    ''' </summary>
    Private Sub Show_Posters(ByVal my_MovieID As String)
        If my_MovieID = "" Then Exit Sub

        ' Declared with upper bounds 6 and 2. Only rows 0 to 5 are used, with column 0 for the
        ' image id and column 1 for the url.
        Dim my_Array(6, 2) As String
        Dim FLG_DownloadError As Boolean = False
        Dim i As Integer

        Dim my_Images As XmlNodeList = readXMLdocument(DB_PATH_Movies & my_MovieID & ".xml", "OpenSearchDescription/movies/movie/images/image[@type='poster' and @size='original']")
        If my_Images.Count > 0 Then
            ' The page resets to 1 only when the movie changes. Returning to the same movie keeps
            ' the page it was on.
            If PRV_Posters_ID <> my_MovieID Then
                PRV_Posters_ID = my_MovieID 'Aktuell gezeigte ID
                PRV_Posters_CPage = 1
                ' The page count is the image count divided by six, rounded up. For example, 14
                ' images give 14/6 = 2.33, so the floor is 2, and because that differs from 2.33
                ' the count becomes 3.
                PRV_Posters_TPage = Math.Floor(my_Images.Count / 6)
                If my_Images.Count / 6 <> Math.Floor(my_Images.Count / 6) Then PRV_Posters_TPage = Math.Floor(my_Images.Count / 6) + 1
            End If
            ' The page is clamped into 1 to TPage before use, so a stale page number cannot point
            ' past the last image.
            If PRV_Posters_CPage > PRV_Posters_TPage Then
                PRV_Posters_CPage = PRV_Posters_TPage
            ElseIf PRV_Posters_CPage < 1 Then
                PRV_Posters_CPage = 1
            End If

            Label_Posters_Page.Text = "Page " & PRV_Posters_CPage & "/" & PRV_Posters_TPage

            ' The first index on a page is (page - 1) * 6. For example, page 3 starts at 12.
            Dim my_Start As Integer = (PRV_Posters_CPage * 6) - 6

            'Listen anlegen
            For i = 0 To 5
                ' Slots past the last image get empty id and url values. With 14 images, page 3
                ' fills slots 0 and 1 from indices 12 and 13 and leaves slots 2 to 5 empty.
                If my_Start + i <= my_Images.Count - 1 Then
                    my_Array(i, 0) = readXMLattribute(my_Images(my_Start + i), "id")
                    my_Array(i, 1) = readXMLattribute(my_Images(my_Start + i), "url")
                Else
                    my_Array(i, 0) = ""
                    my_Array(i, 1) = ""
                End If
            Next

            ' Each poster box is loaded from the movie's poster folder. Any showImage call that
            ' returns False counts as a download failure.
            If showImage(PB_Posters_1, DB_PATH_Images_Poster & my_MovieID, my_Array(0, 0), my_Array(0, 1), PB_DWL_Posters, Nothing, True, PBAR_Posters_1, True) = False Then FLG_DownloadError = True
            If showImage(PB_Posters_2, DB_PATH_Images_Poster & my_MovieID, my_Array(1, 0), my_Array(1, 1), PB_DWL_Posters, Nothing, True, PBAR_Posters_2, True) = False Then FLG_DownloadError = True
            If showImage(PB_Posters_3, DB_PATH_Images_Poster & my_MovieID, my_Array(2, 0), my_Array(2, 1), PB_DWL_Posters, Nothing, True, PBAR_Posters_3, True) = False Then FLG_DownloadError = True
            If showImage(PB_Posters_4, DB_PATH_Images_Poster & my_MovieID, my_Array(3, 0), my_Array(3, 1), PB_DWL_Posters, Nothing, True, PBAR_Posters_4, True) = False Then FLG_DownloadError = True
            If showImage(PB_Posters_5, DB_PATH_Images_Poster & my_MovieID, my_Array(4, 0), my_Array(4, 1), PB_DWL_Posters, Nothing, True, PBAR_Posters_5, True) = False Then FLG_DownloadError = True
            If showImage(PB_Posters_6, DB_PATH_Images_Poster & my_MovieID, my_Array(5, 0), my_Array(5, 1), PB_DWL_Posters, Nothing, True, PBAR_Posters_6, True) = False Then FLG_DownloadError = True
            ' If one or more slots failed, the status bar shows the server-down message; otherwise
            ' it is cleared.
            If FLG_DownloadError = True Then
                Update_Status(DBNET_MsgServerDown, True)
            Else
                Update_Status("", False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The clicked box's Tag holds the image path, so it is passed as both the path and the title
    ''' of the full view.
    ''' </summary>
    Private Sub PB_Posters_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_Posters_1.Click, PB_Posters_2.Click, PB_Posters_3.Click, PB_Posters_4.Click, PB_Posters_5.Click, PB_Posters_6.Click
        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then
                If sender.tag <> "" Then ShowFull_Image(sender.Tag, sender.tag)
            ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
                'Update Layout
                DAT_ImageMenu_Picture = sender
                ' Unlike the backdrop, poster boxes keep the copy-thumbnail item visible in the
                ' image menu.
                TSM_Copy_ImgTmb.Visible = True
                CMS_Images.Show(Cursor.Position.X - 5, Cursor.Position.Y - 5)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shared by the Prev label and picture box.
    ''' </summary>
    Private Sub PB_Posters_Prev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_Posters_Prev.Click, PB_Posters_Prev.Click
        PRV_Posters_CPage -= 1
        ' On page 1 the decrement is undone and nothing is redrawn.
        If PRV_Posters_CPage < 1 Then
            PRV_Posters_CPage = 1
            Exit Sub
        End If

        Show_Posters(PRV_Posters_ID)
    End Sub

    ''' <summary>
    ''' Shared by the Next label and picture box.
    ''' </summary>
    Private Sub PB_Posters_Next_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PB_Posters_Next.Click, Label_Posters_Next.Click
        PRV_Posters_CPage += 1
        ' On the last page the increment is undone and nothing is redrawn. Otherwise Show_Posters
        ' reloads the same movie's images at the new page.
        If PRV_Posters_CPage > PRV_Posters_TPage Then
            PRV_Posters_CPage = PRV_Posters_TPage
            Exit Sub
        End If

        Show_Posters(PRV_Posters_ID)
    End Sub

#End Region

#Region "*********** Fanarts Tab ************"

    ''' <summary>
    ''' Works like Show_Posters, but uses original-size backdrop entries, the fanart boxes and the
    ''' separate PRV_Fanart_* page state, so each tab keeps its own page.
    ''' </summary>
    Private Sub Show_Fanart(ByVal my_MovieID As String)
        If my_MovieID = "" Then Exit Sub

        Dim my_Array(6, 2) As String
        Dim FLG_DownloadError As Boolean = False
        Dim i As Integer

        Dim my_Images As XmlNodeList = readXMLdocument(DB_PATH_Movies & my_MovieID & ".xml", "OpenSearchDescription/movies/movie/images/image[@type='backdrop' and @size='original']")
        If my_Images.Count > 0 Then
            ' The page resets to 1 only when a different movie is shown.
            If PRV_Fanart_ID <> my_MovieID Then
                PRV_Fanart_ID = my_MovieID 'Aktuell gezeigte ID
                PRV_Fanart_CPage = 1
                ' Same rounding up as for posters. For example, 6 images make exactly 1 page and 7
                ' images make 2 pages.
                PRV_Fanart_TPage = Math.Floor(my_Images.Count / 6)
                If my_Images.Count / 6 <> Math.Floor(my_Images.Count / 6) Then PRV_Fanart_TPage = Math.Floor(my_Images.Count / 6) + 1
            End If
            If PRV_Fanart_CPage > PRV_Fanart_TPage Then
                PRV_Fanart_CPage = PRV_Fanart_TPage
            ElseIf PRV_Fanart_CPage < 1 Then
                PRV_Fanart_CPage = 1
            End If

            Label_Fanart_Page.Text = "Page " & PRV_Fanart_CPage & "/" & PRV_Fanart_TPage

            ' The first index on a page is (page - 1) * 6. For example, page 2 starts at index 6.
            Dim my_Start As Integer = (PRV_Fanart_CPage * 6) - 6

            'Listen anlegen
            For i = 0 To 5
                If my_Start + i <= my_Images.Count - 1 Then
                    my_Array(i, 0) = readXMLattribute(my_Images(my_Start + i), "id")
                    my_Array(i, 1) = readXMLattribute(my_Images(my_Start + i), "url")
                Else
                    my_Array(i, 0) = ""
                    my_Array(i, 1) = ""
                End If
            Next

            ' The movie's backdrop folder is created before any image is loaded into it.
            If Directory.Exists(DB_PATH_Images_Backdrop & PRV_Fanart_ID) = False Then Directory.CreateDirectory(DB_PATH_Images_Backdrop & PRV_Fanart_ID)

            ' Any showImage call that returns False marks the page as having a download failure.
            If showImage(PB_Fanart_1, DB_PATH_Images_Backdrop & my_MovieID, my_Array(0, 0), my_Array(0, 1), PB_DWL_Fanart, Nothing, True, PBAR_Fanart_1, True) = False Then FLG_DownloadError = True
            If showImage(PB_Fanart_2, DB_PATH_Images_Backdrop & my_MovieID, my_Array(1, 0), my_Array(1, 1), PB_DWL_Fanart, Nothing, True, PBAR_Fanart_2, True) = False Then FLG_DownloadError = True
            If showImage(PB_Fanart_3, DB_PATH_Images_Backdrop & my_MovieID, my_Array(2, 0), my_Array(2, 1), PB_DWL_Fanart, Nothing, True, PBAR_Fanart_3, True) = False Then FLG_DownloadError = True
            If showImage(PB_Fanart_4, DB_PATH_Images_Backdrop & my_MovieID, my_Array(3, 0), my_Array(3, 1), PB_DWL_Fanart, Nothing, True, PBAR_Fanart_4, True) = False Then FLG_DownloadError = True
            If showImage(PB_Fanart_5, DB_PATH_Images_Backdrop & my_MovieID, my_Array(4, 0), my_Array(4, 1), PB_DWL_Fanart, Nothing, True, PBAR_Fanart_5, True) = False Then FLG_DownloadError = True
            If showImage(PB_Fanart_6, DB_PATH_Images_Backdrop & my_MovieID, my_Array(5, 0), my_Array(5, 1), PB_DWL_Fanart, Nothing, True, PBAR_Fanart_6, True) = False Then FLG_DownloadError = True
            If FLG_DownloadError = True Then
                Update_Status(DBNET_MsgServerDown, True)
            Else
                Update_Status("", False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' On page 1 nothing is redrawn. Otherwise the previous page of the same movie is shown.
    ''' </summary>
    Private Sub PB_Fanart_Prev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_Fanart_Prev.Click, PB_Fanart_Prev.Click
        PRV_Fanart_CPage -= 1
        If PRV_Fanart_CPage < 1 Then
            PRV_Fanart_CPage = 1
            Exit Sub
        End If

        Show_Fanart(PRV_Fanart_ID)
    End Sub

    ''' <summary>
    ''' On the last page nothing is redrawn. Otherwise the next page of the same movie is shown.
    ''' </summary>
    Private Sub PB_Fanart_Next_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label_Fanart_Next.Click, PB_Fanart_Next.Click
        PRV_Fanart_CPage += 1
        If PRV_Fanart_CPage > PRV_Fanart_TPage Then
            PRV_Fanart_CPage = PRV_Fanart_TPage
            Exit Sub
        End If

        Show_Fanart(PRV_Fanart_ID)
    End Sub

    ''' <summary>
    ''' A left click on a box with an image path opens it full size. A right click opens the image
    ''' menu with the copy-thumbnail item shown.
    ''' </summary>
    Private Sub PB_Fanart_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_Fanart_1.Click, PB_Fanart_2.Click, PB_Fanart_3.Click, PB_Fanart_4.Click, PB_Fanart_5.Click, PB_Fanart_6.Click
        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then
                If sender.tag <> "" Then ShowFull_Image(sender.Tag, sender.tag)
            ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
                'Update Layout
                DAT_ImageMenu_Picture = sender
                TSM_Copy_ImgTmb.Visible = True
                CMS_Images.Show(Cursor.Position.X - 5, Cursor.Position.Y - 5)
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region

End Class
