' Lets the main movie form page through an actor's profile pictures, rotate a set of backdrop
' images, open the settings, about and donate windows, and delete or update movies from the
' category tree. Show_ActorImages reads the actor's XML file and fills twelve picture boxes per
' page. The previous and next buttons move the page number and call it again, and the fields
' PRV_Actor_ID, PRV_Actor_CPage and PRV_Actor_TPage carry the paging state between those calls. A
' right click on a tree node stores the movie's ID, name and category in PRV_Tree* fields, and the
' context menu handlers then read those fields.
Imports System.Xml
Imports System.IO
Partial Public Class Form_MovieDB
    Inherits System.Windows.Forms.Form

#Region " TMDB Functions "

    ''' <summary>
    ''' An empty ID leaves all twelve boxes as they are. The XPath keeps only image elements whose
    ''' type is profile and whose size is original, in document order.
    ''' </summary>
    Private Sub Show_ActorImages(ByVal my_ActorID As String)
        If my_ActorID = "" Then Exit Sub
        Dim my_Images(12, 2) As String, ACounter As Integer
        Dim tmp_Nodes As XmlNodeList = readXMLdocument(DB_PATH_Actors & "actor-" & my_ActorID & ".xml", "OpenSearchDescription/people/person/images/image[@type='profile' and @size='original']")
        Dim StartIndex As Integer
        ' Paging is reset only when the actor changes, so the previous and next buttons can move
        ' PRV_Actor_CPage and call back in for the same actor. Without a match, the boxes are
        ' hidden and the paging fields keep their old values.
        If tmp_Nodes.Count > 0 Then
            If PRV_Actor_ID <> my_ActorID Then
                PRV_Actor_ID = my_ActorID : PRV_Actor_CPage = 1
                ' The page count rounds up. For example, 25 images give Floor(25/12) = 2, and
                ' 25/12 is not 2, so 3 pages. 24 images give exactly 2.
                PRV_Actor_TPage = Math.Floor(tmp_Nodes.Count / 12)
                If tmp_Nodes.Count / 12 <> Math.Floor(tmp_Nodes.Count / 12) Then
                    PRV_Actor_TPage = Math.Floor(tmp_Nodes.Count / 12) + 1
                End If
            End If
            ' This clamp keeps the page number within 1 to TPage. That matters when the stored
            ' page came from an actor with more images.
            If PRV_Actor_CPage > PRV_Actor_TPage Then
                PRV_Actor_CPage = PRV_Actor_TPage
            ElseIf PRV_Actor_CPage < 1 Then
                PRV_Actor_CPage = 1
            End If
            Label_Images_Page.Text = "Page " & PRV_Actor_CPage & "/" & PRV_Actor_TPage
            ' Pages are numbered from 1, so page 3 starts at node 24. With 25 images, only slot 0
            ' gets a node there, and slots 1 to 11 get empty strings.
            StartIndex = (PRV_Actor_CPage * 12) - 12
            For ACounter = 0 To 11
                If StartIndex + ACounter <= tmp_Nodes.Count - 1 Then
                    my_Images(ACounter, 0) = readXMLattribute(tmp_Nodes.Item(StartIndex + ACounter), "id")
                    my_Images(ACounter, 1) = readXMLattribute(tmp_Nodes.Item(StartIndex + ACounter), "url")
                Else
                    my_Images(ACounter, 0) = ""
                    my_Images(ACounter, 1) = ""
                End If
            Next
            ' The actor's image folder is created before the twelve showImage calls, which all
            ' receive this folder as their target path.
            If Directory.Exists(DB_PATH_Images_Actor & PRV_Actor_ID) = False Then
                Directory.CreateDirectory(DB_PATH_Images_Actor & PRV_Actor_ID)
            End If
            showImage(PB_Images_01, DB_PATH_Images_Actor & my_ActorID, my_Images(0, 0), my_Images(0, 1), PB_DWL_Posters, Nothing, True, PBAR_Images_01, True)
            showImage(PB_Images_02, DB_PATH_Images_Actor & my_ActorID, my_Images(1, 0), my_Images(1, 1), PB_DWL_Posters, Nothing, True, PBAR_Images_02, True)
            showImage(PB_Images_03, DB_PATH_Images_Actor & my_ActorID, my_Images(2, 0), my_Images(2, 1), PB_DWL_Posters, Nothing, True, PBAR_Images_03, True)
            showImage(PB_Images_04, DB_PATH_Images_Actor & my_ActorID, my_Images(3, 0), my_Images(3, 1), PB_DWL_Posters, Nothing, True, PBAR_Images_04, True)
            showImage(PB_Images_05, DB_PATH_Images_Actor & my_ActorID, my_Images(4, 0), my_Images(4, 1), PB_DWL_Posters, Nothing, True, PBAR_Images_05, True)
            showImage(PB_Images_06, DB_PATH_Images_Actor & my_ActorID, my_Images(5, 0), my_Images(5, 1), PB_DWL_Posters, Nothing, True, PBAR_Images_06, True)
            showImage(PB_Images_07, DB_PATH_Images_Actor & my_ActorID, my_Images(6, 0), my_Images(6, 1), PB_DWL_Posters, Nothing, True, PBAR_Images_07, True)
            showImage(PB_Images_08, DB_PATH_Images_Actor & my_ActorID, my_Images(7, 0), my_Images(7, 1), PB_DWL_Posters, Nothing, True, PBAR_Images_08, True)
            showImage(PB_Images_09, DB_PATH_Images_Actor & my_ActorID, my_Images(8, 0), my_Images(8, 1), PB_DWL_Posters, Nothing, True, PBAR_Images_09, True)
            showImage(PB_Images_10, DB_PATH_Images_Actor & my_ActorID, my_Images(9, 0), my_Images(9, 1), PB_DWL_Posters, Nothing, True, PBAR_Images_10, True)
            showImage(PB_Images_11, DB_PATH_Images_Actor & my_ActorID, my_Images(10, 0), my_Images(10, 1), PB_DWL_Posters, Nothing, True, PBAR_Images_11, True)
            showImage(PB_Images_12, DB_PATH_Images_Actor & my_ActorID, my_Images(11, 0), my_Images(11, 1), PB_DWL_Posters, Nothing, True, PBAR_Images_12, True)
        Else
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
        End If
    End Sub

    ''' <summary>
    ''' A single handler serves all twelve boxes, and the sender identifies the box that was
    ''' clicked. A left click opens the full view only when the Tag is not empty, and the Tag is
    ''' passed as both arguments. A right click stores the box for the context menu's actions, even
    ''' when its Tag is empty.
    ''' </summary>
    Private Sub PB_Images_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_Images_01.Click, PB_Images_02.Click, PB_Images_03.Click, PB_Images_04.Click, PB_Images_05.Click, PB_Images_06.Click, PB_Images_07.Click, PB_Images_08.Click, PB_Images_09.Click, PB_Images_10.Click, PB_Images_11.Click, PB_Images_12.Click
        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then
                If sender.tag <> "" Then
                    ShowFull_Image(sender.Tag, sender.tag)
                End If
            ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
                DAT_ImageMenu_Picture = sender
                TSM_Copy_ImgTmb.Visible = True
                ' The menu opens 5 pixels up and left of the pointer, so the pointer lands inside
                ' the menu.
                CMS_Images.Show(Cursor.Position.X - 5, Cursor.Position.Y - 5)

            End If
        Catch ex As Exception
            Update_LOG("ERROR PB_Images_Click(): " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' When already on page 1, the page drops to 0 and is put back to 1, and nothing is redrawn.
    ''' Any other page is redrawn through Show_ActorImages, which clamps the value again.
    ''' </summary>
    Private Sub PB_Images_Prev_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PB_Images_Prev.Click, Label_Images_Prev.Click
        PRV_Actor_CPage -= 1
        If PRV_Actor_CPage < 1 Then
            PRV_Actor_CPage = 1
        Else
            Show_ActorImages(PRV_Actor_ID)
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the previous button. Going past the last page snaps back to PRV_Actor_TPage without
    ''' a redraw.
    ''' </summary>
    Private Sub PB_Images_Next_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PB_Images_Next.Click, Label_Images_Next.Click
        PRV_Actor_CPage += 1
        If PRV_Actor_CPage > PRV_Actor_TPage Then
            PRV_Actor_CPage = PRV_Actor_TPage
        Else
            Show_ActorImages(PRV_Actor_ID)
        End If
    End Sub

#End Region

#Region " Main Form "

    Private Sub PB_Config_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PB_Config.Click, Label_Config.Click
        Form_Config.Show()
    End Sub

    ''' <summary>
    ''' Only the OK button opens the site. Process.Start with a URL hands it to the system's default
    ''' browser.
    ''' </summary>
    Private Sub PB_Donate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PB_Donate.Click
        '----[ Show instructions ]----
        If MessageBox.Show("Thank you for using our software!" & vbCrLf & vbCrLf & _
                PRG_Name & " is completely free." & vbCrLf & _
                "If you would like to help us and support the development of this application, you can donate using PayPal!" & vbCrLf & vbCrLf & _
                "Just visit our site and click on the Donate button! :)", _
                PRG_Name & " - Donate!", MessageBoxButtons.OKCancel, MessageBoxIcon.Information, _
                MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.OK Then
            '----[ Open Destination page ]----
            Process.Start(WEB_Site_URL)
        End If
    End Sub

    Private Sub PB_About_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PB_About.Click, Label_About.Click
        Form_About.Show()
    End Sub

#End Region

#Region " Right Panel "

    ''' <summary>
    ''' Answering No stops before anything changes. Otherwise the detail fields are cleared before
    ''' the tree refresh is called with an empty ID and True.
    ''' </summary>
    Private Sub PB_UpdateAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PB_UpdateAll.Click, Label_UpdateAll.Click
        '----[ Show instructions ]----
        If MessageBox.Show("Updating all the movies in the DB may require some time." & vbCrLf & vbCrLf & _
                "If you need to update a specific movie, select it in the list and right click with the mouse." & vbCrLf & vbCrLf & _
                "Do you want to continue and update all the movies?", _
                PRG_Name, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
            '---[ Operation Canceled ]---
            Exit Sub
        End If

        '----[ Clear fields ]----
        FRM_ClearFields()

        '----[ Refresh treeview ]----
        Refresh_MovieTree("", True)

    End Sub

    ''' <summary>
    ''' The timer fires repeatedly while it is enabled. Rotate_Fanart_Images also catches its own
    ''' errors, so this outer catch only logs what escapes that.
    ''' </summary>
    Public Sub Timer_Fanart_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Fanart.Tick
        Try
            Rotate_Fanart_Images()
        Catch ex As Exception
            Update_LOG("ERROR Rotate_Fanart_Images(): " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' In netbook mode the method returns before touching the boxes or the timer. The backdrop
    ''' folder is searched recursively for .jpg files.
    ''' </summary>
    Public Sub Rotate_Fanart_Images(Optional ByVal my_Disable As Boolean = False)
        Try
            If PRG_NetbookMode Then Exit Sub
            Dim tmp_Images() As String = Directory.GetFiles(DB_PATH_Images_Backdrop, "*.jpg", SearchOption.AllDirectories)
            Dim ArrayImages As New ArrayList, Image_Path As String = "", tmp_Dir As String = ""
            Dim htImages As New Hashtable
            Dim RndNumber As Double

            '----[ Remove "tmb" files ]----
            For Each Image_Path In tmp_Images
                ' Any path that contains "tmb_" is skipped, including a match in a folder name,
                ' not just in the file name.
                If InStr(Image_Path, "tmb_") <= 0 Then
                    ArrayImages.Add(Image_Path)
                End If
            Next

            ' With no images, or when called with my_Disable True, all four boxes are cleared and
            ' hidden, along with the rotate button. The timer stays on only in the no-images case,
            ' so a later tick can pick up files added since.
            If ArrayImages.Count = 0 Or my_Disable Then

                PB_RND_IMG_1.Image = Nothing : PB_RND_IMG_1.Tag = "" : PB_RND_IMG_1.Visible = False
                PB_RND_IMG_2.Image = Nothing : PB_RND_IMG_2.Tag = "" : PB_RND_IMG_2.Visible = False
                PB_RND_IMG_3.Image = Nothing : PB_RND_IMG_3.Tag = "" : PB_RND_IMG_3.Visible = False
                PB_RND_IMG_4.Image = Nothing : PB_RND_IMG_4.Tag = "" : PB_RND_IMG_4.Visible = False
                If my_Disable Then Timer_Fanart.Enabled = False Else Timer_Fanart.Enabled = True
                PB_Rotate_Fanart.Visible = False
                Exit Sub
            End If

            ' With one to four files there is no random choice. Box N shows file N-1 in list
            ' order, and boxes past the count are cleared. For example, with 3 files, box 4 is
            ' hidden and boxes 3, 2 and 1 show files 2, 1 and 0. Box 1 is filled in every case,
            ' because this branch is only reached with at least one file.
            If ArrayImages.Count < 5 Then
                '---------------------------------------------------------
                'LESS than 5 Images
                '---------------------------------------------------------
                'PB 4
                If ArrayImages.Count > 3 Then
                    ' The placeholder is painted first, and DoEvents lets it show while the file
                    ' loads. The picture it replaces is released first, so that file is not kept
                    ' open.
                    If PB_RND_IMG_4.Image IsNot PB_DWL_Fanart.Image And PB_RND_IMG_4.Image IsNot Nothing Then PB_RND_IMG_4.Image.Dispose()
                    ' The shared placeholder is never disposed by the check above. Disposing it
                    ' would break every other box that is showing it.
                    PB_RND_IMG_4.Image = PB_DWL_Fanart.Image : Application.DoEvents()
                    PB_RND_IMG_4.Image = Image.FromFile(CStr(ArrayImages(3)))
                    PB_RND_IMG_4.Tag = ArrayImages(3)
                    PB_RND_IMG_4.Visible = True
                Else
                    PB_RND_IMG_4.Image = Nothing : PB_RND_IMG_4.Tag = "" : PB_RND_IMG_4.Visible = False
                End If

                'PB 3
                If ArrayImages.Count > 2 Then
                    ' Same order as box 4: release the old picture unless it is the placeholder,
                    ' paint the placeholder, then load the file.
                    If PB_RND_IMG_3.Image IsNot PB_DWL_Fanart.Image And PB_RND_IMG_3.Image IsNot Nothing Then PB_RND_IMG_3.Image.Dispose()
                    PB_RND_IMG_3.Image = PB_DWL_Fanart.Image : Application.DoEvents()
                    PB_RND_IMG_3.Image = Image.FromFile(CStr(ArrayImages(2)))
                    PB_RND_IMG_3.Tag = ArrayImages(2)
                    PB_RND_IMG_3.Visible = True : Application.DoEvents()
                Else
                    PB_RND_IMG_3.Image = Nothing : PB_RND_IMG_3.Tag = "" : PB_RND_IMG_3.Visible = False
                End If

                'PB 2
                If ArrayImages.Count > 1 Then
                    ' Same release, placeholder and load sequence as for boxes 3 and 4.
                    If PB_RND_IMG_2.Image IsNot PB_DWL_Fanart.Image And PB_RND_IMG_2.Image IsNot Nothing Then PB_RND_IMG_2.Image.Dispose()
                    PB_RND_IMG_2.Image = PB_DWL_Fanart.Image : Application.DoEvents()
                    PB_RND_IMG_2.Image = Image.FromFile(CStr(ArrayImages(1)))
                    PB_RND_IMG_2.Tag = ArrayImages(1)
                    PB_RND_IMG_2.Visible = True : Application.DoEvents()
                Else
                    PB_RND_IMG_2.Image = Nothing : PB_RND_IMG_2.Tag = "" : PB_RND_IMG_2.Visible = False
                End If

                'PB 1
                If PB_RND_IMG_1.Image IsNot PB_DWL_Fanart.Image And PB_RND_IMG_1.Image IsNot Nothing Then PB_RND_IMG_1.Image.Dispose()
                ' Box 1 follows the same pattern without a count check, since at least one file
                ' exists here.
                PB_RND_IMG_1.Image = PB_DWL_Fanart.Image : Application.DoEvents()
                PB_RND_IMG_1.Image = Image.FromFile(CStr(ArrayImages(0)))
                PB_RND_IMG_1.Tag = ArrayImages(0)
                PB_RND_IMG_1.Visible = True
            Else
                '---------------------------------------------------------
                'MORE than or equal to 5 Images
                '---------------------------------------------------------

                RndNumber = ArrayImages.Count

                ' Each call adds its index to htImages, so the four boxes always get four
                ' different files. For example, with 10 files the indexes come from 0 to 9 with no
                ' repeats. The full path is split because showImage takes a folder and a file name
                ' separately, and it gets no URL to download from.
                Image_Path = CStr(ArrayImages(Rotate_Fanart_GetRnd(htImages, RndNumber)))
                tmp_Dir = Path.GetDirectoryName(Image_Path) & "\"
                Image_Path = Path.GetFileName(Image_Path)
                showImage(PB_RND_IMG_1, tmp_Dir, Image_Path, "", PB_DWL_Fanart, Nothing, False, Nothing, True)


                Image_Path = CStr(ArrayImages(Rotate_Fanart_GetRnd(htImages, RndNumber)))
                tmp_Dir = Path.GetDirectoryName(Image_Path) & "\"
                Image_Path = Path.GetFileName(Image_Path)
                showImage(PB_RND_IMG_2, tmp_Dir, Image_Path, "", PB_DWL_Fanart, Nothing, False, Nothing, True)

                Image_Path = CStr(ArrayImages(Rotate_Fanart_GetRnd(htImages, RndNumber)))
                tmp_Dir = Path.GetDirectoryName(Image_Path) & "\"
                Image_Path = Path.GetFileName(Image_Path)
                showImage(PB_RND_IMG_3, tmp_Dir, Image_Path, "", PB_DWL_Fanart, Nothing, False, Nothing, True)

                Image_Path = CStr(ArrayImages(Rotate_Fanart_GetRnd(htImages, RndNumber)))
                tmp_Dir = Path.GetDirectoryName(Image_Path) & "\"
                Image_Path = Path.GetFileName(Image_Path)
                showImage(PB_RND_IMG_4, tmp_Dir, Image_Path, "", PB_DWL_Fanart, Nothing, False, Nothing, True)
            End If

            ' The rotate button and the timer are re-enabled on every path that fills at least one
            ' box.
            PB_Rotate_Fanart.Visible = True : Timer_Fanart.Enabled = True
        Catch ex As Exception
            Update_LOG("ERROR Rotate_Fanart_Images(): " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The method returns a whole number from 0 to my_MaxNumber-1 that is not already a key in
    ''' my_Hashtable, and records it there. It keeps drawing until a free value appears, so the
    ''' caller must ask for at most my_MaxNumber values per table, or the loop never ends. The
    ''' rotation asks for 4 values and only does so when there are at least 5 files.
    ''' </summary>
    Private Function Rotate_Fanart_GetRnd(ByRef my_Hashtable As Hashtable, ByVal my_MaxNumber As Double) As Double
        Dim RND As Random = New Random()
        Dim RndNumber As Double = Math.Floor((RND.NextDouble() * my_MaxNumber))
        Do While my_Hashtable.ContainsKey(RndNumber)
            RndNumber = Math.Floor((RND.NextDouble() * my_MaxNumber))
        Loop
        my_Hashtable.Add(RndNumber, RndNumber)
        ' DoEvents lets the form process pending messages between the four picks.
        Application.DoEvents()
        Return RndNumber
    End Function

#End Region

#Region " Fanart Images Rotating "

    ''' <summary>
    ''' Unlike the actor boxes, both buttons are ignored here when the Tag is empty. The clearing
    ''' branches of the rotation set an empty Tag, so hidden or cleared boxes do nothing.
    ''' </summary>
    Private Sub PB_RND_IMG_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_RND_IMG_1.Click, PB_RND_IMG_2.Click, PB_RND_IMG_3.Click, PB_RND_IMG_4.Click
        Try
            If sender.tag <> "" Then
                If e.Button = Windows.Forms.MouseButtons.Left Then
                    ShowFull_Image(sender.Tag, sender.tag)
                ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
                    DAT_ImageMenu_Picture = sender
                    TSM_Copy_ImgTmb.Visible = True
                    CMS_Images.Show(Cursor.Position.X - 5, Cursor.Position.Y - 5)
                End If
            End If
        Catch ex As Exception
            Update_LOG("ERROR PB_RND_IMG_Click(): " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' This runs the rotation with my_Disable False, so a manual click always tries to show images
    ''' again and turns the timer back on.
    ''' </summary>
    Private Sub PB_Rotate_Fanart_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PB_Rotate_Fanart.Click
        Rotate_Fanart_Images()
    End Sub

#End Region

#Region " Treeview "

    ''' <summary>
    ''' With my_RemoveFromTree False, the record is deleted from the database, the database is
    ''' saved, the fields are cleared and the add tab is selected. With True, only the tree node is
    ''' removed, which the update path uses before it re-adds the movie.
    ''' </summary>
    Private Sub Delete_Movie(ByVal my_ID As String, Optional ByVal my_RemoveFromTree As Boolean = False)
        If my_RemoveFromTree = False Then
            ' The ID is placed inside single quotes to build the delete filter, so the filter
            ' matches on equality with the id field.
            PRV_DB_Movies.RS_Delete("id='" & my_ID & "'")
            DB_SaveXML(False)
            '---[ Clear fields ]---
            FRM_ClearFields()
        End If

        '----[ Remove treeview Item ]----
        Dim tmp_SelCategory As Integer = 0, tmp_SelMovie As Integer = 0, tmp_RemoveMovie As Integer = -1
        ' The search covers only two levels: category nodes at the top and movie nodes under them,
        ' matched by the node's Name. Only the first match is removed. If nothing matches, the
        ' tree is left as it is.
        For tmp_SelCategory = 0 To TreeView_TV.Nodes.Count - 1
            For tmp_SelMovie = 0 To TreeView_TV.Nodes(tmp_SelCategory).Nodes.Count - 1
                If TreeView_TV.Nodes(tmp_SelCategory).Nodes(tmp_SelMovie).Name = my_ID Then
                    tmp_RemoveMovie = tmp_SelMovie : Exit For
                End If
            Next
            ' Because the inner loop exits first, tmp_SelCategory still holds the category of the
            ' match when this exits.
            If tmp_RemoveMovie > -1 Then Exit For
        Next

        If tmp_RemoveMovie > -1 Then
            TreeView_TV.Nodes(tmp_SelCategory).Nodes(tmp_RemoveMovie).Remove()
            ' A category left with no movies is removed as well, so empty categories do not stay
            ' in the tree.
            If TreeView_TV.Nodes(tmp_SelCategory).Nodes.Count = 0 Then
                TreeView_TV.Nodes(tmp_SelCategory).Remove()
            End If
        End If

        '----[ Show the Add page ]----
        If my_RemoveFromTree = False Then
            TabControl_Tv.SelectedTab = TabPage_AddSeries
        End If
    End Sub

#Region " Movies "

    ''' <summary>
    ''' Only right clicks on nodes with a non-empty Tag change the selection. A Tag with no
    ''' backslash is taken as a movie ID. The node's full path gives the category and the movie
    ''' name, for example "Drama\Heat" gives category "Drama" and name "Heat".
    ''' </summary>
    Private Sub TreeView_TV_NodeMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView_TV.NodeMouseClick
        Try
            If e.Button = Windows.Forms.MouseButtons.Right Then
                If e.Node.Tag <> "" Then
                    TSCB_Movie.SelectedIndex = 0
                    Dim tmp_TreeNodeID As String() = e.Node.Tag.Split("\")
                    Dim tmp_ChildNode As String() = e.Node.FullPath.Split("\")
                    If tmp_TreeNodeID.Length = 1 Then
                        PRV_TreeMovieID = tmp_TreeNodeID(0)
                        PRV_TreeCategory = tmp_ChildNode(0)
                        ' On a top-level node the path has a single part, so index 1 throws. The
                        ' catch then blanks the selection, and the delete menu item exits on an
                        ' empty ID.
                        PRV_TreeMovieName = tmp_ChildNode(1)
                        TSM_Upd_Movie.Text = "Update movie [" & PRV_TreeMovieName & "]"
                        TSM_Del_Movie.Text = "Delete movie [" & PRV_TreeMovieName & "]"
                    End If
                End If
            End If
        Catch ex As Exception
            ' Every stored selection field is cleared, so a failed click cannot leave the context
            ' menu pointing at an earlier movie.
            TSCB_Movie.SelectedIndex = 0
            PRV_TreeMovieID = ""
            PRV_TreeMovieName = ""
            PRV_TreeCategory = ""
        End Try
    End Sub

    Private Sub TSM_Del_Movie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_Del_Movie.Click
        If PRV_TreeMovieID = "" Then Exit Sub

        ' The default button is No, so pressing Enter does not delete.
        If MessageBox.Show("Delete [" & PRV_TreeMovieName & "] from database?", PRG_Name, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            Delete_Movie(PRV_TreeMovieID)
        End If
    End Sub

    ''' <summary>
    ''' Nothing changes unless the download succeeds. Then the record is rewritten, the old tree
    ''' node is removed without touching the database, and the tree refresh is given the movie's ID.
    ''' </summary>
    Private Sub TSM_Upd_Movie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_Upd_Movie.Click
        '----[ TSM Update Movie ]----
        If Download_Movie(PRV_TreeMovieID) = True Then
            '----[ Update Movie ]----
            Add_MovieToDB(PRV_TreeMovieID, PRV_TreeMovieName, PRV_TreeCategory)

            '----[ Delete Movie from Treeview ]----
            Delete_Movie(PRV_TreeMovieID, True)

            '----[ Add Movie to treeview ]----
            Refresh_MovieTree(PRV_TreeMovieID)

        End If
    End Sub

#End Region

#End Region

End Class
