' Fills the poster, fanart and trailer tabs of the TV tab control for the movie currently shown.
' Changing tabs resolves a movie ID, clears the picture boxes of the other image tab, and calls
' Show_Posters or Show_Fanart. Those methods read the movie's cached XML, page its image entries
' six at a time and hand each slot to showImage. Page state lives in the shared PRV_Posters_* and
' PRV_Fanart_* fields, which the Prev and Next handlers step before redrawing through the same
' Show_ methods. The video tab embeds the trailer stored in TB_Movie_Tagline.Tag, fetching it from
' the English movie record when the current language has none.
Imports System.Xml
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Math

Imports Free_MovieDB.Module_MovieDB
Imports Free_MovieDB.Module_Internet
Imports Free_MovieDB.Module_XML
Imports Free_MovieDB.Module_Functions

Imports ICSharpCode.SharpZipLib.Zip

Partial Public Class Form_MovieDB
    Inherits System.Windows.Forms.Form

#Region "Global Variables"
    '########################################################################
    '#### GLOBAL VARIABLES
    '########################################################################

#End Region

    '########################################################################
    '########################################################################
    '########################################################################
#Region "Form Elements"
    '########################################################################
    '#### TREEVIEW TV
    '########################################################################
    Private Sub TabControl_Tv_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl_Tv.SelectedIndexChanged
        ' The ID comes from TB_Movie_Title.Tag when that is set; otherwise it is the first
        ' backslash-separated part of the selected tree node's Tag, so "123\Title" yields "123".
        Dim my_MovieID As String = ""
        ' In netbook mode the cast tab control is moved to a fixed vertical position of 171 on
        ' every tab change.
        If PRG_NetbookMode = True Then
            TabControl_Cast.Location = New Point(TabControl_Cast.Location.X, 171)
        End If

        Try
            If TB_Movie_Title.Tag = "" Then
                Dim my_Split() As String = TreeView_TV.SelectedNode.Tag.Split("\") '=> DB_Name\my_Movie
                my_MovieID = my_Split(0)
            Else
                my_MovieID = TB_Movie_Title.Tag
            End If
        Catch ex As Exception
            ' Any failure, such as no selected node, leaves an empty ID, which Show_Posters and
            ' Show_Fanart treat as nothing to show; the video branch checks the selection on its
            ' own.
            my_MovieID = ""
        End Try

        '----------------------------------------------------------------------
        '-   POSTERS
        '----------------------------------------------------------------------
        If TabControl_Tv.SelectedTab Is TabPage_Posters Then
            ' Only one image tab is visible at a time, so the fanart boxes are emptied and hidden
            ' before the posters load, releasing their images.
            PB_Fanart_1.Image = Nothing
            PB_Fanart_1.Visible = False
            PB_Fanart_2.Image = Nothing
            PB_Fanart_2.Visible = False
            PB_Fanart_3.Image = Nothing
            PB_Fanart_3.Visible = False
            PB_Fanart_4.Image = Nothing
            PB_Fanart_4.Visible = False
            PB_Fanart_5.Image = Nothing
            PB_Fanart_5.Visible = False
            PB_Fanart_6.Image = Nothing
            PB_Fanart_6.Visible = False

            'SHOW IMAGES
            Show_Posters(my_MovieID)

            '----------------------------------------------------------------------
            '-   FANART
            '----------------------------------------------------------------------
        ElseIf TabControl_Tv.SelectedTab Is TabPage_Fanart Then
            ' Mirrors the poster branch: the poster boxes are emptied and hidden before the fanart
            ' page is drawn.
            PB_Posters_1.Image = Nothing
            PB_Posters_1.Visible = False
            PB_Posters_2.Image = Nothing
            PB_Posters_2.Visible = False
            PB_Posters_3.Image = Nothing
            PB_Posters_3.Visible = False

            PB_Posters_4.Image = Nothing
            PB_Posters_4.Visible = False
            PB_Posters_5.Image = Nothing
            PB_Posters_5.Visible = False
            PB_Posters_6.Image = Nothing
            PB_Posters_6.Visible = False

            Show_Fanart(my_MovieID)

            '----------------------------------------------------------------------
            '-   VIDEO
            '----------------------------------------------------------------------
        ElseIf TabControl_Tv.SelectedTab Is TabPage_Video Then
            Try
                Label_Video_Series.Text = ""
                Label_Video_URL.Text = "Youtube URL: ----"
                Label_Video_URL.Tag = ""
                ' The browser is reset to the 425 by 350 area that fits the embedded player built
                ' below.
                WebBrowser_Video.Size = New Point(425, 350)
                WebBrowser_Video.Location = New Point(60, 30)
                If Not (TreeView_TV.SelectedNode Is Nothing) Then
                    ' TB_Movie_Tagline.Tag holds the trailer URL. An empty one in a non-English
                    ' database triggers a lookup of the English record, and the result is written
                    ' back into the Tag so later visits skip the download.
                    If TB_Movie_Tagline.Tag = "" AndAlso Not (DB_Language.ToUpper = "EN") Then
                        'When no trailer would be found in choosen language(not english), try then trailer in english
                        Try
                            ' The temp folder must exist before WEB_Download writes the English
                            ' XML into it.
                            If Not (IO.Directory.Exists(DB_PATH & "temp\")) Then
                                IO.Directory.CreateDirectory(DB_PATH & "temp\")
                            End If

                            ' The request URL comes from the DB_GetMovie template with its <id>
                            ' and <language> placeholders replaced, the language forced to "en".
                            Dim tmp_URL As String = DB_Mirror & DB_GetMovie.Replace("<id>", my_MovieID).Replace("<language>", "en")
                            Dim tmp_File As String = DB_PATH & "temp\" & my_MovieID & ".xml"
                            'Get en movie infos.
                            WEB_Download(tmp_URL, tmp_File, False, Nothing, False)

                            '-> readXML
                            Dim my_XML_Nodes As System.Xml.XmlNodeList = Module_XML.readXMLdocument(DB_PATH & "temp\" & my_MovieID & ".xml", "OpenSearchDescription/movies/movie")
                            ' A missing node list leaves the Tag empty, and any exception in this
                            ' lookup is swallowed, so the tab still falls through to the
                            ' no-trailer message.
                            If Not (my_XML_Nodes Is Nothing) Then
                                Dim my_XML_Node As System.Xml.XmlNode = my_XML_Nodes.Item(0)
                                ' Only the first movie element of the English record is read for
                                ' its trailer.
                                TB_Movie_Tagline.Tag = Module_XML.readXML(my_XML_Node, "trailer", "", False, "")
                            End If
                        Catch ex As Exception

                        End Try
                    End If

                    If TB_Movie_Tagline.Tag <> "" Then
                        Dim my_URL As String = TB_Movie_Tagline.Tag
                        Dim my_ID As String = ""

                        Label_Video_Series.Text = TB_Movie_Title.Text
                        Label_Video_URL.Text = "Trailer URL: " & my_URL
                        Label_Video_URL.Tag = my_URL

                        'youtube.com ----> ob Url youtube oder sonstige
                        If InStr(my_URL, "youtube.com") > 0 Then
                            my_ID = System.Text.RegularExpressions.Regex.Match(my_URL, "[?&]v=([\w-]+)").Groups(1).Value
                        End If

                        ' The ID is HTML-encoded before it goes into the iframe's src attribute,
                        ' and the zero body margin keeps the 425 by 349 player flush with the
                        ' browser edges.
                        WebBrowser_Video.DocumentText = "<body style='margin: 0px 0px 0px 0px;'><iframe width=""425"" height=""349"" src=""http://www.youtube.com/embed/" & System.Net.WebUtility.HtmlEncode(my_ID) & "?rel=0"" frameborder=""0"" allowfullscreen></iframe></body>"
                    Else
                        Label_Video_Series.Text = "no trailer available for " & TB_Movie_Title.Text

                        ' Clearing DocumentText removes any player left over from a previous
                        ' movie.
                        WebBrowser_Video.DocumentText = ""
                    End If
                Else
                    ' Without a selected tree node there is nothing to resolve, so a prompt is
                    ' shown instead of a player.
                    WebBrowser_Video.DocumentText = "<body style='margin: 0px 0px 0px 0px;'><p style='font-size:16px; font-family:Arial; text-align:center;'>Select a movie!</p></body>"
                End If

            Catch ex As Exception

            End Try


        End If
    End Sub

    '########################################################################
    '### DEFINE POSTERS
    '########################################################################
    Private Sub Show_Posters(ByVal my_MovieID As String)
        ' An empty ID, as set on a failed lookup in the tab handler, draws nothing and leaves the
        ' current page state unchanged.
        If my_MovieID = "" Then : Exit Sub : End If

        Dim my_XML_Nodes As XmlNodeList
        ' VB array bounds are upper indices, so my_img is 7 by 3. Only rows 0-5 are used, one per
        ' slot, with column 0 holding the image id and column 1 its URL.
        Dim my_img(,) As String
        '-1- LOAD XML
        my_img = New String(6, 2) {}
        ' Only original-size poster entries from the movie's cached XML under DB_PATH_Movies are
        ' listed, in document order.
        my_XML_Nodes = Module_XML.readXMLdocument(DB_PATH_Movies & my_MovieID & ".xml", "OpenSearchDescription/movies/movie/images/image[@type='poster' and @size='original']")

        If my_XML_Nodes.Count > 0 Then
            '-2- PRV_...
            If Not (PRV_Posters_ID = my_MovieID) Then
                ' Page state is reset only when the movie changes, so Prev and Next, which pass
                ' PRV_Posters_ID back in, keep their page.
                PRV_Posters_ID = my_MovieID
                PRV_Posters_CPage = 1
                ' Total pages is the node count divided by six, rounded up. For 14 posters,
                ' Floor(2.33) gives 2, and because 2.33 is not whole the total becomes 3; 12
                ' posters stay at exactly 2.
                PRV_Posters_TPage = Floor(my_XML_Nodes.Count() / 6.0)
                If Not (my_XML_Nodes.Count / 6.0 = Floor(my_XML_Nodes.Count / 6.0)) Then
                    PRV_Posters_TPage = Floor(my_XML_Nodes.Count() / 6.0) + 1
                End If
            End If
            '-3- CHECK PRV_Posters_CPage
            If PRV_Posters_CPage > PRV_Posters_TPage Then : PRV_Posters_CPage = PRV_Posters_TPage
            ElseIf PRV_Posters_CPage < 1 Then
                ' The clamp keeps the page inside 1..TPage even if the counter was moved elsewhere
                ' or the node count shrank.
                PRV_Posters_CPage = 1
            End If
            '-4- SET NAV
            Label_Posters_Page.Text = "Page " & PRV_Posters_CPage & "/" & PRV_Posters_TPage
            '-5- SHOW IMAGES
            ' The first index on the page. Page 3 starts at 12 and covers nodes 12-17.
            Dim start_member As Int32 = PRV_Posters_CPage * 6 - 6
            For i As Int32 = 0 To 5
                ' Slots past the last node get an empty id and URL. On the last page of 14
                ' posters, nodes 12 and 13 fill slots 0 and 1, and slots 2 to 5 stay empty.
                If (start_member + i <= my_XML_Nodes.Count - 1) Then
                    my_img(i, 0) = Module_XML.readXMLattribute(my_XML_Nodes.Item(start_member + i), "id")
                    my_img(i, 1) = Module_XML.readXMLattribute(my_XML_Nodes.Item(start_member + i), "url")
                Else
                    my_img(i, 0) = ""
                    my_img(i, 1) = ""
                End If
            Next
            '####################################################################

            showImage(PB_Posters_1, DB_PATH_Images_Poster & my_MovieID, my_img(0, 0), my_img(0, 1), PB_DWL_Posters, Nothing, True, PBAR_Posters_1, True)
            ' Each box gets the movie's own folder under DB_PATH_Images_Poster, the id and URL of
            ' its slot, its own progress bar and the shared PB_DWL_Posters.
            showImage(PB_Posters_2, DB_PATH_Images_Poster & my_MovieID, my_img(1, 0), my_img(1, 1), PB_DWL_Posters, Nothing, True, PBAR_Posters_2, True)
            showImage(PB_Posters_3, DB_PATH_Images_Poster & my_MovieID, my_img(2, 0), my_img(2, 1), PB_DWL_Posters, Nothing, True, PBAR_Posters_3, True)
            showImage(PB_Posters_4, DB_PATH_Images_Poster & my_MovieID, my_img(3, 0), my_img(3, 1), PB_DWL_Posters, Nothing, True, PBAR_Posters_4, True)
            showImage(PB_Posters_5, DB_PATH_Images_Poster & my_MovieID, my_img(4, 0), my_img(4, 1), PB_DWL_Posters, Nothing, True, PBAR_Posters_5, True)
            showImage(PB_Posters_6, DB_PATH_Images_Poster & my_MovieID, my_img(5, 0), my_img(5, 1), PB_DWL_Posters, Nothing, True, PBAR_Posters_6, True)
            '####################################################################

        End If
    End Sub
    ''' <summary>
    ''' A left click on a box with a non-empty Tag opens the image in full, passing the Tag as both
    ''' arguments; a right click opens the image context menu. Errors, including those from
    ''' late-bound access on sender, are swallowed.
    ''' </summary>
    Private Sub PB_Posters_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_Posters_1.Click, PB_Posters_2.Click, PB_Posters_3.Click, PB_Posters_4.Click, PB_Posters_5.Click, PB_Posters_6.Click
        '####  SHOW FULL IMAGE (Left Mouse)
        '####  SHOW AS IMAGE OR THUMBNAIL (Right Mouse)
        Try

            If e.Button = Windows.Forms.MouseButtons.Left Then
                If sender.tag <> "" Then
                    ShowFull_Image(sender.Tag, sender.tag)
                End If
            ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
                ' The clicked box is stored so the context menu items know which picture they act
                ' on.
                DAT_ImageMenu_Picture = sender
                TSM_Copy_ImgTmb.Visible = True
                ' The menu opens 5 pixels up and left of the cursor so the pointer lands inside
                ' it.
                CMS_Images.Show(Cursor.Position.X - 5, Cursor.Position.Y - 5)
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Stepping below page 1 just restores 1 without redrawing; otherwise the stored movie is
    ''' redrawn at the new page.
    ''' </summary>
    Private Sub PB_Posters_Prev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_Posters_Prev.Click, PB_Posters_Prev.Click
        PRV_Posters_CPage -= 1
        If PRV_Posters_CPage < 1 Then
            PRV_Posters_CPage = 1
        Else
            Show_Posters(PRV_Posters_ID)
        End If
    End Sub
    Private Sub PB_Posters_Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_Posters_Next.Click, Label_Posters_Next.Click
        PRV_Posters_CPage += 1
        ' Stepping past the last page puts the counter back on TPage and skips the redraw.
        If PRV_Posters_CPage > PRV_Posters_TPage Then
            PRV_Posters_CPage = PRV_Posters_TPage
        Else
            Show_Posters(PRV_Posters_ID)
        End If
    End Sub

    '########################################################################
    '### DEFINE FANART
    '########################################################################
    Private Sub Show_Fanart(ByVal my_MovieID As String)
        ' Uses the same paging as Show_Posters, but over original-size backdrop entries and the
        ' PRV_Fanart_* state.
        If my_MovieID = "" Then : Exit Sub : End If

        Dim my_XML_Nodes As XmlNodeList
        Dim my_img(,) As String
        '-1- LOAD XML
        my_img = New String(6, 2) {}
        my_XML_Nodes = Module_XML.readXMLdocument(DB_PATH_Movies & my_MovieID & ".xml", "OpenSearchDescription/movies/movie/images/image[@type='backdrop' and @size='original']")

        If my_XML_Nodes.Count > 0 Then
            '-2- PRV_...
            If Not (PRV_Fanart_ID = my_MovieID) Then
                ' A new movie resets fanart paging to page 1 and recomputes the page count,
                ' rounded up as for posters.
                PRV_Fanart_ID = my_MovieID
                PRV_Fanart_CPage = 1
                PRV_Fanart_TPage = Floor(my_XML_Nodes.Count() / 6.0)
                If Not (my_XML_Nodes.Count / 6.0 = Floor(my_XML_Nodes.Count / 6.0)) Then
                    PRV_Fanart_TPage = Floor(my_XML_Nodes.Count() / 6.0) + 1
                End If
            End If
            '-3- CHECK PRV_Fanart_CPage
            If PRV_Fanart_CPage > PRV_Fanart_TPage Then : PRV_Fanart_CPage = PRV_Fanart_TPage
            ElseIf PRV_Fanart_CPage < 1 Then
                PRV_Fanart_CPage = 1
            End If
            '-4- SET NAV
            Label_Fanart_Page.Text = "Page " & PRV_Fanart_CPage & "/" & PRV_Fanart_TPage
            '-5- SHOW IMAGES
            ' Page 2 starts at node 6.
            Dim start_member As Int32 = PRV_Fanart_CPage * 6 - 6

            For i As Int32 = 0 To 5
                ' Slots beyond the last backdrop node receive empty strings.
                If (start_member + i <= my_XML_Nodes.Count - 1) Then
                    my_img(i, 0) = Module_XML.readXMLattribute(my_XML_Nodes.Item(start_member + i), "id")
                    my_img(i, 1) = Module_XML.readXMLattribute(my_XML_Nodes.Item(start_member + i), "url")
                Else
                    my_img(i, 0) = ""
                    my_img(i, 1) = ""
                End If
            Next

            '####################################################################
            If Not (IO.Directory.Exists(DB_PATH_Images_Backdrop & PRV_Fanart_ID)) Then : IO.Directory.CreateDirectory(DB_PATH_Images_Backdrop & PRV_Fanart_ID) : End If
            ' PRV_Fanart_ID equals my_MovieID here, so the folder created above is the one passed
            ' to each box.
            showImage(PB_Fanart_1, DB_PATH_Images_Backdrop & my_MovieID, my_img(0, 0), my_img(0, 1), PB_DWL_Fanart, Nothing, True, PBAR_Fanart_1, True)
            showImage(PB_Fanart_2, DB_PATH_Images_Backdrop & my_MovieID, my_img(1, 0), my_img(1, 1), PB_DWL_Fanart, Nothing, True, PBAR_Fanart_2, True)
            showImage(PB_Fanart_3, DB_PATH_Images_Backdrop & my_MovieID, my_img(2, 0), my_img(2, 1), PB_DWL_Fanart, Nothing, True, PBAR_Fanart_3, True)
            showImage(PB_Fanart_4, DB_PATH_Images_Backdrop & my_MovieID, my_img(3, 0), my_img(3, 1), PB_DWL_Fanart, Nothing, True, PBAR_Fanart_4, True)
            showImage(PB_Fanart_5, DB_PATH_Images_Backdrop & my_MovieID, my_img(4, 0), my_img(4, 1), PB_DWL_Fanart, Nothing, True, PBAR_Fanart_5, True)
            showImage(PB_Fanart_6, DB_PATH_Images_Backdrop & my_MovieID, my_img(5, 0), my_img(5, 1), PB_DWL_Fanart, Nothing, True, PBAR_Fanart_6, True)
            '####################################################################
        End If
    End Sub
    ''' <summary>
    ''' Below page 1 the counter is restored and nothing is redrawn.
    ''' </summary>
    Private Sub PB_Fanart_Prev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_Fanart_Prev.Click, PB_Fanart_Prev.Click
        PRV_Fanart_CPage -= 1
        If PRV_Fanart_CPage < 1 Then
            PRV_Fanart_CPage = 1
        Else
            Show_Fanart(PRV_Fanart_ID)
        End If
    End Sub
    ''' <summary>
    ''' Past the last page the counter returns to PRV_Fanart_TPage without a redraw.
    ''' </summary>
    Private Sub PB_Fanart_Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_Fanart_Next.Click, PB_Fanart_Next.Click
        PRV_Fanart_CPage += 1
        If PRV_Fanart_CPage > PRV_Fanart_TPage Then
            PRV_Fanart_CPage = PRV_Fanart_TPage
        Else
            Show_Fanart(PRV_Fanart_ID)
        End If
    End Sub
    ''' <summary>
    ''' Handles left and right clicks the same way as the poster boxes, with any error ignored.
    ''' </summary>
    Private Sub PB_Fanart_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_Fanart_1.Click, PB_Fanart_2.Click, PB_Fanart_3.Click, PB_Fanart_4.Click, PB_Fanart_5.Click, PB_Fanart_6.Click
        Try
            '####  SHOW FULL IMAGE (Left Mouse)
            '####  SHOW AS IMAGE OR THUMBNAIL (Right Mouse)
            If e.Button = Windows.Forms.MouseButtons.Left Then
                If sender.tag <> "" Then
                    ShowFull_Image(sender.Tag, sender.tag)
                End If
            ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
                DAT_ImageMenu_Picture = sender
                TSM_Copy_ImgTmb.Visible = True
                CMS_Images.Show(Cursor.Position.X - 5, Cursor.Position.Y - 5)
            End If
        Catch ex As Exception

        End Try
    End Sub
#End Region


End Class
