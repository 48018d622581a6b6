' Shows and navigates the main form's image panels: actor profile images in pages of twelve, four
' rotating backdrop ("fanart") pictures, and the movie tree's delete and right-click actions.
' Actor paging state lives in form fields PRV_Actor_ID, PRV_Actor_CPage and PRV_Actor_TPage.
' Show_ActorImages sets these fields, and the Prev/Next handlers change the page and call it
' again. Timer_Fanart calls Rotate_Fanart_Images on each tick, and Rotate_Fanart_Images turns the
' timer back on. Rotate_Fanart_GetRnd gives it distinct random indexes. Clicks on any picture box
' either open the full image named in the box's Tag or store the box in DAT_ImageMenu_Picture
' before showing the CMS_Images context menu.
Imports System.IO
Imports System.Xml

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

#Region "Images_ShowImages"
    'Show Actor Images
    Private Sub Show_ActorImages(ByVal my_ActorID As String)
        ' An empty ID returns at once, leaving the picture boxes, page label and paging fields as
        ' they were.
        If my_ActorID = "" Then Exit Sub
        Dim FLG_DownloadError As Boolean
        Dim CNT As Integer
        Dim Array_Img(12, 2) As String

        FLG_DownloadError = False
        Dim mNodeList As XmlNodeList
        ' Only images marked as profile and original size are selected from that actor's cached
        ' XML file, so the page count below counts only those.
        mNodeList = readXMLdocument(DB_PATH_Actors & "actor-" & my_ActorID & ".xml", "OpenSearchDescription/people/person/images/image[@type='profile' and @size='" & "original" & "']")
        Dim Index_Start As Integer
        If mNodeList.Count > 0 Then
            ' Page totals are recomputed only when the actor changes, so Prev/Next calls for the
            ' same actor keep the current page. Example: 25 images gives Floor(25/12)=2; 25/12 is
            ' not whole, so TPage becomes 3.
            If Not (PRV_Actor_ID = my_ActorID) Then 'New Actor Search
                PRV_Actor_ID = my_ActorID
                PRV_Actor_CPage = 1
                PRV_Actor_TPage = Math.Floor(mNodeList.Count / 12)
                If Not mNodeList.Count / 12 = Math.Floor(mNodeList.Count / 12) Then
                    PRV_Actor_TPage = Math.Floor(mNodeList.Count / 12) + 1
                End If
            End If
            ' Clamping keeps CPage within 1..TPage even if a handler pushed it out of range.
            If PRV_Actor_CPage > PRV_Actor_TPage Then
                PRV_Actor_CPage = PRV_Actor_TPage
            ElseIf PRV_Actor_CPage < 1 Then
                PRV_Actor_CPage = 1
            End If
            Label_Images_Page.Text = "Page " & PRV_Actor_CPage & "/" & PRV_Actor_TPage
            ' Pages are 1-based; page 3 starts at index 24, so its slots read nodes 24..35.
            Index_Start = (PRV_Actor_CPage * 12 - 12)
            For CNT = 0 To 11
                ' Slots past the last node get an empty id and URL. On the last page of 25 images
                ' only slot 0 has data; slots 1..11 are passed to showImage with empty strings.
                If Index_Start + CNT <= mNodeList.Count - 1 Then
                    Array_Img(CNT, 0) = readXMLattribute(mNodeList(Index_Start + CNT), "id")
                    Array_Img(CNT, 1) = readXMLattribute(mNodeList(Index_Start + CNT), "url")
                Else
                    Array_Img(CNT, 0) = ""
                    Array_Img(CNT, 1) = ""
                End If
            Next CNT
            ' At this point PRV_Actor_ID equals my_ActorID, so this creates the same per-actor
            ' folder that the showImage calls below receive.
            If Not Directory.Exists(DB_PATH_Images_Actor & PRV_Actor_ID) Then Directory.CreateDirectory(DB_PATH_Images_Actor & PRV_Actor_ID)
            ' FLG_DownloadError becomes True if any of the 12 showImage calls returns False. A single
            ' failure is enough to show the server-down status.
            If Not showImage(PB_Images_01, DB_PATH_Images_Actor & my_ActorID, Array_Img(0, 0), Array_Img(0, 1), PB_DWL_Posters, Nothing, _
                  True, PBAR_Images_01, True) Then FLG_DownloadError = True
            If Not showImage(PB_Images_02, DB_PATH_Images_Actor & my_ActorID, Array_Img(1, 0), Array_Img(1, 1), PB_DWL_Posters, Nothing, _
                  True, PBAR_Images_02, True) Then FLG_DownloadError = True
            If Not showImage(PB_Images_03, DB_PATH_Images_Actor & my_ActorID, Array_Img(2, 0), Array_Img(2, 1), PB_DWL_Posters, Nothing, _
                  True, PBAR_Images_03, True) Then FLG_DownloadError = True
            If Not showImage(PB_Images_04, DB_PATH_Images_Actor & my_ActorID, Array_Img(3, 0), Array_Img(3, 1), PB_DWL_Posters, Nothing, _
                  True, PBAR_Images_04, True) Then FLG_DownloadError = True
            If Not showImage(PB_Images_05, DB_PATH_Images_Actor & my_ActorID, Array_Img(4, 0), Array_Img(4, 1), PB_DWL_Posters, Nothing, _
                  True, PBAR_Images_05, True) Then FLG_DownloadError = True
            If Not showImage(PB_Images_06, DB_PATH_Images_Actor & my_ActorID, Array_Img(5, 0), Array_Img(5, 1), PB_DWL_Posters, Nothing, _
                  True, PBAR_Images_06, True) Then FLG_DownloadError = True
            If Not showImage(PB_Images_07, DB_PATH_Images_Actor & my_ActorID, Array_Img(6, 0), Array_Img(6, 1), PB_DWL_Posters, Nothing, _
                  True, PBAR_Images_07, True) Then FLG_DownloadError = True
            If Not showImage(PB_Images_08, DB_PATH_Images_Actor & my_ActorID, Array_Img(7, 0), Array_Img(7, 1), PB_DWL_Posters, Nothing, _
                  True, PBAR_Images_08, True) Then FLG_DownloadError = True
            If Not showImage(PB_Images_09, DB_PATH_Images_Actor & my_ActorID, Array_Img(8, 0), Array_Img(8, 1), PB_DWL_Posters, Nothing, _
                  True, PBAR_Images_09, True) Then FLG_DownloadError = True
            If Not showImage(PB_Images_10, DB_PATH_Images_Actor & my_ActorID, Array_Img(9, 0), Array_Img(9, 1), PB_DWL_Posters, Nothing, _
                  True, PBAR_Images_10, True) Then FLG_DownloadError = True
            If Not showImage(PB_Images_11, DB_PATH_Images_Actor & my_ActorID, Array_Img(10, 0), Array_Img(10, 1), PB_DWL_Posters, Nothing, _
                  True, PBAR_Images_11, True) Then FLG_DownloadError = True
            If Not showImage(PB_Images_12, DB_PATH_Images_Actor & my_ActorID, Array_Img(11, 0), Array_Img(11, 1), PB_DWL_Posters, Nothing, _
                  True, PBAR_Images_12, True) Then FLG_DownloadError = True
            ' The status bar is cleared only when all twelve calls succeeded.
            If FLG_DownloadError = True Then
                Update_Status(DBNET_MsgServerDown, True)
            Else
                Update_Status("", False)
            End If
        Else
            ' With no profile images, all twelve boxes are emptied and hidden. The page label and
            ' paging fields keep their previous values.
            PB_Images_01.Image = Nothing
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
        End If
    End Sub

    'SHOW FULL IMAGES - ACTOR IMAGES
    Private Sub PB_Images_Click(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PB_Images_01.Click, PB_Images_02.Click, PB_Images_03.Click, PB_Images_04.Click, PB_Images_05.Click, PB_Images_06.Click, PB_Images_07.Click, PB_Images_08.Click, PB_Images_09.Click, PB_Images_10.Click, PB_Images_11.Click, PB_Images_12.Click
        ' Tag holds the image reference and is passed as both arguments to ShowFull_Image. An
        ' empty Tag makes a left click do nothing, but a right click still opens the menu. sender
        ' is late bound, so Tag is read without a cast.
        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then
                If sender.tag <> "" Then ShowFull_Image(sender.Tag, sender.tag)
            ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
                ' The clicked box is stored so the context menu items know which picture to act
                ' on. The menu opens 5 pixels up and left so the cursor sits inside it.
                DAT_ImageMenu_Picture = sender
                TSM_Copy_ImgTmb.Visible = True
                CMS_Images.Show(Cursor.Position.X - 5, Cursor.Position.Y - 5)
            End If
        Catch ex As Exception
            Update_LOG("ERROR [PB_Images_Click] [" & ex.Message & "]", False)
        End Try
    End Sub

    ''' <summary>
    ''' If the page drops below 1, it is reset and nothing is redrawn. Otherwise the actor's images
    ''' are shown again for the new page, using the stored PRV_Actor_ID.
    ''' </summary>
    Private Sub PB_Images_Prev_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label_Images_Prev.Click, PB_Images_Prev.Click
        PRV_Actor_CPage -= 1
        If PRV_Actor_CPage < 1 Then
            PRV_Actor_CPage = 1
        Else
            Show_ActorImages(PRV_Actor_ID)
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the Prev handler: past the last page the counter is pulled back to TPage without a
    ''' redraw.
    ''' </summary>
    Private Sub PB_Images_Next_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label_Images_Next.Click, PB_Images_Next.Click
        PRV_Actor_CPage += 1
        If PRV_Actor_CPage > PRV_Actor_TPage Then
            PRV_Actor_CPage = PRV_Actor_TPage
        Else
            Show_ActorImages(PRV_Actor_ID)
        End If
    End Sub

    'CLICK on TOOLBAR BUTTONS
    Private Sub PB_Config_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label_Config.Click, PB_Config.Click
        Form_Config.Show()
    End Sub

    Private Sub PB_Donate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PB_Donate.Click
        Form_Donate.Show()
    End Sub

    Private Sub PB_About_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PB_About.Click
        Form_About.Show()
    End Sub

    Private Sub PB_UpdateAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label_UpdateAll.Click, PB_UpdateAll.Click
        Dim ANSW As DialogResult
        ' Only an explicit No cancels. The dialog offers only Yes/No, so any other answer
        ' continues with the full update.
        ANSW = MessageBox.Show("Updating all the movies in the DB may require some time." & vbNewLine & vbNewLine & _
                        "If you need to update a specific movie, select it in the list and right click with the mouse." & vbNewLine & vbNewLine & _
                        "Do you want to continue and update all the movies?", PRG_Name, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
        If ANSW = Windows.Forms.DialogResult.No Then Exit Sub
        ' The detail fields are cleared before Refresh_MovieTree is called with an empty first
        ' argument and True.
        FRM_ClearFields()
        Refresh_MovieTree("", True)
    End Sub

    'Fanart
    Public Sub Timer_Fanart_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer_Fanart.Tick
        ' Exceptions are logged here so a failing rotation does not escape the timer event.
        Try
            Rotate_Fanart_Images()
        Catch ex As Exception
            Update_LOG("ERROR [Timer_Fanart_Tick] [" & ex.Message & "]", False)
        End Try
    End Sub

    ''' <summary>
    ''' my_Disable=True clears and hides the four boxes and stops the timer. Otherwise the picture
    ''' files are rescanned on every call, so new or deleted backdrops show up on the next tick.
    ''' </summary>
    Public Sub Rotate_Fanart_Images(Optional ByVal my_Disable As Boolean = False)
        Try
            ' In netbook mode the method returns before touching the boxes or the timer, so
            ' whatever state they had stays.
            If PRG_NetbookMode = True Then Exit Sub

            ' All .jpg files under the backdrop folder and its subfolders are candidates.
            Dim DBPath() As String = Directory.GetFiles(DB_PATH_Images_Backdrop, "*.jpg", SearchOption.AllDirectories)
            Dim FileName As String = ""
            Dim FilePath As String = ""
            ' The hashtable is shared by the four draws in the random branch so that each draw
            ' returns an index not already used.
            Dim My_Hashtable As New Hashtable
            Dim My_ArrayList As New ArrayList

            For Each FileName In DBPath
                ' InStr tests the whole path, so any path containing "tmb_", in the file name or
                ' in a folder name, is left out.
                If Not InStr(FileName, "tmb_") > 0 Then My_ArrayList.Add(FileName)
            Next

            ' With no files and no disable request, the timer stays on, so a later tick picks up
            ' backdrops once they exist. The rotate button is hidden in both cases.
            If My_ArrayList.Count = 0 Or my_Disable = True Then
                PB_RND_IMG_1.Image = Nothing
                PB_RND_IMG_1.Tag = ""
                PB_RND_IMG_1.Visible = False
                PB_RND_IMG_2.Image = Nothing
                PB_RND_IMG_2.Tag = ""
                PB_RND_IMG_2.Visible = False
                PB_RND_IMG_3.Image = Nothing
                PB_RND_IMG_3.Tag = ""
                PB_RND_IMG_3.Visible = False
                PB_RND_IMG_4.Image = Nothing
                PB_RND_IMG_4.Tag = ""
                PB_RND_IMG_4.Visible = False
                If my_Disable = True Then
                    Timer_Fanart.Enabled = False
                Else
                    Timer_Fanart.Enabled = True
                End If
                PB_Rotate_Fanart.Visible = False
                Exit Sub
            End If

            ' With 1 to 4 files there are not enough for distinct random picks, so box k shows
            ' file k-1 in the order GetFiles returned. Example: 3 files fill boxes 1 to 3 and hide
            ' box 4.
            If My_ArrayList.Count < 5 Then
                If My_ArrayList.Count > 3 Then
                    ' The placeholder image is set and painted by DoEvents before the file loads,
                    ' so the box never shows a stale picture while the file loads. The picture it
                    ' replaces is released first, so that file is not kept open.
                    If PB_RND_IMG_4.Image IsNot PB_DWL_Fanart.Image And PB_RND_IMG_4.Image IsNot Nothing Then PB_RND_IMG_4.Image.Dispose()
                    PB_RND_IMG_4.Image = PB_DWL_Fanart.Image
                    Application.DoEvents()
                    PB_RND_IMG_4.Image = Image.FromFile(Path.GetFullPath(My_ArrayList.Item(3)))
                    PB_RND_IMG_4.Tag = My_ArrayList.Item(3)
                    PB_RND_IMG_4.Visible = True
                Else
                    ' A box beyond the file count is emptied and hidden, and its Tag is blanked so
                    ' the click handler ignores it.
                    PB_RND_IMG_4.Image = Nothing
                    PB_RND_IMG_4.Tag = ""
                    PB_RND_IMG_4.Visible = False
                End If
                If My_ArrayList.Count > 2 Then
                    If PB_RND_IMG_3.Image IsNot PB_DWL_Fanart.Image And PB_RND_IMG_3.Image IsNot Nothing Then PB_RND_IMG_3.Image.Dispose()
                    PB_RND_IMG_3.Image = PB_DWL_Fanart.Image
                    Application.DoEvents()
                    PB_RND_IMG_3.Image = Image.FromFile(Path.GetFullPath(My_ArrayList.Item(2)))
                    PB_RND_IMG_3.Tag = My_ArrayList.Item(2)
                    PB_RND_IMG_3.Visible = True
                    Application.DoEvents()
                Else
                    PB_RND_IMG_3.Image = Nothing
                    PB_RND_IMG_3.Tag = ""
                    PB_RND_IMG_3.Visible = False
                End If
                If My_ArrayList.Count > 1 Then
                    If PB_RND_IMG_2.Image IsNot PB_DWL_Fanart.Image And PB_RND_IMG_2.Image IsNot Nothing Then PB_RND_IMG_2.Image.Dispose()
                    PB_RND_IMG_2.Image = PB_DWL_Fanart.Image
                    Application.DoEvents()
                    PB_RND_IMG_2.Image = Image.FromFile(Path.GetFullPath(My_ArrayList.Item(1)))
                    PB_RND_IMG_2.Tag = My_ArrayList.Item(1)
                    PB_RND_IMG_2.Visible = True
                    Application.DoEvents()
                Else
                    PB_RND_IMG_2.Image = Nothing
                    PB_RND_IMG_2.Tag = ""
                    PB_RND_IMG_2.Visible = False
                End If
                ' Box 1 is filled without a count check because this branch has at least one file.
                If PB_RND_IMG_1.Image IsNot PB_DWL_Fanart.Image And PB_RND_IMG_1.Image IsNot Nothing Then PB_RND_IMG_1.Image.Dispose()
                PB_RND_IMG_1.Image = PB_DWL_Fanart.Image
                Application.DoEvents()
                PB_RND_IMG_1.Image = Image.FromFile(Path.GetFullPath(My_ArrayList.Item(0)))
                PB_RND_IMG_1.Tag = My_ArrayList.Item(0)
                PB_RND_IMG_1.Visible = True

            Else
                ' RndNumber is Count, so each draw falls in 0..Count-1. Count is at least 5 here,
                ' so at least 4 distinct values exist for the 4 draws.
                Dim RndNumber As Double = My_ArrayList.Count

                ' The Double index is converted implicitly when passed to Item. The full path is
                ' split into a folder with a trailing backslash and a bare file name for
                ' showImage. The URL argument is empty because these files come from disk.
                FileName = My_ArrayList.Item(Rotate_Fanart_GetRnd(My_Hashtable, RndNumber))
                FilePath = Path.GetDirectoryName(FileName) & "\"
                FileName = Path.GetFileName(FileName)
                showImage(PB_RND_IMG_1, FilePath, FileName, "", PB_DWL_Fanart, Nothing, False, Nothing, True)

                FileName = My_ArrayList.Item(Rotate_Fanart_GetRnd(My_Hashtable, RndNumber))
                FilePath = Path.GetDirectoryName(FileName) & "\"
                FileName = Path.GetFileName(FileName)
                showImage(PB_RND_IMG_2, FilePath, FileName, "", PB_DWL_Fanart, Nothing, False, Nothing, True)

                FileName = My_ArrayList.Item(Rotate_Fanart_GetRnd(My_Hashtable, RndNumber))
                FilePath = Path.GetDirectoryName(FileName) & "\"
                FileName = Path.GetFileName(FileName)
                showImage(PB_RND_IMG_3, FilePath, FileName, "", PB_DWL_Fanart, Nothing, False, Nothing, True)

                FileName = My_ArrayList.Item(Rotate_Fanart_GetRnd(My_Hashtable, RndNumber))
                FilePath = Path.GetDirectoryName(FileName) & "\"
                FileName = Path.GetFileName(FileName)
                showImage(PB_RND_IMG_4, FilePath, FileName, "", PB_DWL_Fanart, Nothing, False, Nothing, True)

            End If

            ' Reached after either filling branch: the rotate button is shown and the timer is
            ' kept running for the next rotation.
            PB_Rotate_Fanart.Visible = True
            Timer_Fanart.Enabled = True

        Catch ex As Exception
            Update_LOG("ERROR [Rotate_Fanart_Images] [" & ex.Message & "]", False)
        End Try
    End Sub

    ''' <summary>
    ''' Returns a whole number in 0..my_MaxNumber-1 that is not yet a key in my_Hashtable and adds
    ''' it to the table. Example: with max 6 and keys {2,5}, a draw of 0.4 gives Floor(2.4)=2, which
    ''' is taken, so it draws again. The loop ends only when an unused value comes up, so the caller
    ''' must never request more draws than my_MaxNumber.
    ''' </summary>
    Private Function Rotate_Fanart_GetRnd(ByRef my_Hashtable As Hashtable, ByVal my_MaxNumber As Double) As Double
        'Get a Random Number and add it to HashTable
        Try
            ' A new Random is created on each call. Any repeated values are caught by the
            ' ContainsKey loop below.
            Dim randomClass As New System.Random
            Dim RndValue As Double
            RndValue = Math.Floor(randomClass.NextDouble() * my_MaxNumber)
            While my_Hashtable.ContainsKey(RndValue)
                RndValue = Math.Floor(randomClass.NextDouble() * my_MaxNumber)
            End While
            my_Hashtable.Add(RndValue, RndValue)
            Application.DoEvents()
            Return RndValue
        Catch ex As Exception
            Update_LOG("ERROR [Rotate_Fanart_GetRnd] [" & ex.Message & "]", False)
            ' On error, my_MaxNumber - 1 is returned. It is still a valid index for the caller,
            ' since it equals Count-1.
            Return my_MaxNumber - 1
        End Try
    End Function

    ''' <summary>
    ''' Unlike the actor image handler, an empty Tag blocks both buttons here. Rotate_Fanart_Images
    ''' blanks the Tag of every box it hides, so hidden or empty boxes react to neither click.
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
            Update_LOG("ERROR [PB_RND_IMG_Click] [" & ex.Message & "]", False)
        End Try
    End Sub

    ''' <summary>
    ''' With my_RemoveFromTree False, the record is deleted from the movie DB, the XML is saved, and
    ''' the form moves to the add tab. With True, only the tree node is removed and the database is
    ''' left alone.
    ''' </summary>
    Private Sub Delete_Movie(ByVal my_ID As String, Optional ByVal my_RemoveFromTree As Boolean = False)
        Try
            Dim X_Index As Integer = 0
            Dim Y_Index As Integer = 0
            Dim Y_Index_Del As Integer = -1

            If my_RemoveFromTree = False Then
                ' The ID is placed directly inside single quotes in the delete filter.
                PRV_DB_Movies.RS_Delete("id='" & my_ID & "'")
                DB_SaveXML(False)
                FRM_ClearFields()
            End If

            ' When a search filter is active, it is cleared through the search-clear handler
            ' before the tree is searched.
            If Not FILTER_Text = "" Then PB_Search_Clear_Click(Nothing, Nothing)

            ' The tree is searched two levels deep, categories then movies, for the first movie
            ' node whose Name equals the ID. After both Exit For statements, X_Index still holds
            ' the matching category's index, which is used below.
            For X_Index = 0 To TreeView_TV.Nodes.Count - 1
                For Y_Index = 0 To TreeView_TV.Nodes(X_Index).Nodes.Count - 1
                    If TreeView_TV.Nodes(X_Index).Nodes(Y_Index).Name = my_ID Then
                        Y_Index_Del = Y_Index
                        Exit For
                    End If
                Next
                If Y_Index_Del > -1 Then Exit For
            Next
            ' X_Index is used only when a match was found. Without a match the loop leaves it one
            ' past the last category.
            If Y_Index_Del > -1 Then
                TreeView_TV.Nodes(X_Index).Nodes(Y_Index_Del).Remove()
                ' A category left with no movies is removed too, so the tree never shows an empty
                ' category.
                If TreeView_TV.Nodes(X_Index).Nodes.Count = 0 Then TreeView_TV.Nodes(X_Index).Remove()
            End If

            If my_RemoveFromTree = False Then TabControl_Tv.SelectedTab = TabPage_AddSeries

        Catch ex As Exception
            ' Unlike the other handlers in this file, this error is logged with True as the second
            ' argument.
            Update_LOG("ERROR [Delete_Movie] [" & ex.Message & "]", True)
        End Try
    End Sub

    Private Sub TreeView_TV_NodeMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView_TV.NodeMouseClick
        Try
            If e.Button = Windows.Forms.MouseButtons.Right Then
                ' Only right clicks on nodes with a non-empty Tag are handled. A Tag with no
                ' backslash is treated as a movie ID.
                If e.Node.Tag <> "" Then
                    TSCB_Movie.SelectedIndex = 0
                    Dim StrTAG_Array() As String = e.Node.Tag.Split("\")
                    ' FullPath is split on backslash, the TreeView's default separator. For a
                    ' movie node such as "Drama\Alien", element 0 is the category and element 1 is
                    ' the movie name used in the menu captions.
                    Dim StrFULLPATH_Array() As String = e.Node.FullPath.Split("\")
                    If StrTAG_Array.Length = 1 Then
                        PRV_TreeMovieID = StrTAG_Array(0)
                        PRV_TreeCategory = StrFULLPATH_Array(0)
                        PRV_TreeMovieName = StrFULLPATH_Array(1)
                        TSM_Upd_Movie.Text = "Update movie [" & PRV_TreeMovieName & "]"
                        TSM_Del_Movie.Text = "Delete movie [" & PRV_TreeMovieName & "]"
                    End If
                End If
            End If
        Catch ex As Exception
            ' On any error, the movie selection fields are blanked, so the menu actions that read
            ' PRV_TreeMovieID see an empty ID rather than the previous movie's.
            TSCB_Movie.SelectedIndex = 0
            PRV_TreeMovieID = ""
            PRV_TreeMovieName = ""
            PRV_TreeCategory = ""
        End Try
    End Sub

#End Region

End Class
