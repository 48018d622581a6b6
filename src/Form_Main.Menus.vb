' Handles the movie-tree menus, picture-box clicks and detail controls on Form_Main. These
' handlers delete, re-download and re-categorize movies, copy images to the clipboard, prune
' orphaned image folders, save watched status and location, and run a text search that highlights
' matching movies. Most handlers read selection state that other code sets: PRV_TreeMovieID,
' PRV_TreeMovieName, PRV_TreeCategory and DAT_ImageMenu_Picture. Edits go through PRV_DB_Movies
' and are then written with DB_SaveXML. Editing handlers consult CheckDBState first, and some also
' stop while PRV_TreeRefreshing or PRG_Loading is True. Most handlers catch exceptions and pass
' the message to Update_LOG instead of showing it.
Imports System.IO

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Acts only when a movie ID is selected. The dialog's default button is Button2 (No), so
    ''' pressing Enter does not delete.
    ''' </summary>
    Private Sub TSM_Del_Movie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_Del_Movie.Click
        If PRV_TreeMovieID <> "" Then
            If MessageBox.Show("Delete [" & PRV_TreeMovieName & "] from database?", PRG_Name, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                Delete_Movie(PRV_TreeMovieID, False)
                set_FormTitle()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs only when Download_Movie returns True. The movie is then added again under the current
    ''' category with an empty name and deleted with the True flag, using the same ID. That
    ''' add-then-delete pair also appears in TSCB_Movie_SelectedIndexChanged.
    ''' </summary>
    Private Sub TSM_Upd_Movie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_Upd_Movie.Click
        'WRITE MOVIE DATA TO DB
        If Download_Movie(PRV_TreeMovieID, False) = True Then
            '[RE-ADD]
            Add_MovieToDB(PRV_TreeMovieID, "", PRV_TreeCategory)
            '[DEL]
            Delete_Movie(PRV_TreeMovieID, True)
            ' The tree is rebuilt with the same ID that was just re-added.
            Refresh_MovieTree(PRV_TreeMovieID, False)
        End If
    End Sub

    Private Sub PB_Rotate_Fanart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_Rotate_Fanart.Click
        Rotate_Fanart_Images(False)
    End Sub

    ''' <summary>
    ''' Picking a category in the combo moves the selected movie to that category.
    ''' </summary>
    Private Sub TSCB_Movie_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSCB_Movie.SelectedIndexChanged
        Dim New_Category As String
        Try
            ' Stops when PRG_Loading is True, so filling the combo while the form loads does not
            ' move any movie.
            If PRG_Loading = True Then Exit Sub
            ' Index 0 is excluded, so choosing the first combo entry changes nothing. A movie ID
            ' and non-empty text are also required.
            If TSCB_Movie.SelectedIndex > 0 And PRV_TreeMovieID <> "" And TSCB_Movie.Text <> "" Then
                'SELECTED TEXT IS THE CATEGORY
                New_Category = TSCB_Movie.Text
                '--------------------------------------------------------
                'CLOSE COMBO PANEL
                CMS_Movie.Visible = False
                'WRITE MOVIE DATA TO DB
                If Add_MovieToDB(PRV_TreeMovieID, PRV_TreeMovieName, New_Category) = True Then
                    '[DEL]
                    Delete_Movie(PRV_TreeMovieID, True)
                    ' The movie is deleted only after Add_MovieToDB returns True, so a failed add
                    ' leaves the old entry in place.
                    Refresh_MovieTree(PRV_TreeMovieID, False)
                End If
            End If
        Catch ex As Exception
            Update_LOG("ERROR [TSCB_Movie_SelectedIndexChanged] [" & ex.Message & "]", False)
        End Try
    End Sub

    ''' <summary>
    ''' Process.Start opens WEB_Facebook_URL with the system's default handler for that address.
    ''' </summary>
    Private Sub PB_Facebook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_Facebook.Click
        Try
            System.Diagnostics.Process.Start(WEB_Facebook_URL)
        Catch ex As Exception
            Update_LOG("ERROR [PB_Facebook_Click] [" & ex.Message & "]", False)
        End Try
    End Sub

    'CONTEXT MENU FOR IMAGE BOXES

    Private Sub TSM_Browse_Path_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_Browse_Path.Click
        ' Tag on the chosen picture box holds the full image file path. An empty Tag means there
        ' is no file to act on.
        Try
            If DAT_ImageMenu_Picture IsNot Nothing Then
                ' Passing the folder path with a trailing backslash to Process.Start opens that
                ' folder in Windows Explorer.
                If DAT_ImageMenu_Picture.tag <> "" Then
                    'BROWSER LOCATION ON WINDOWS EXPLORER
                    Process.Start(Path.GetDirectoryName(DAT_ImageMenu_Picture.tag) & "\")
                End If
            End If
        Catch ex As Exception
            Update_LOG("ERROR [TSM_Browse_Path_Click] [" & ex.Message & "]", False)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the PictureBox itself, meaning the image as displayed, rather than loading the file
    ''' from disk.
    ''' </summary>
    Private Sub TSM_Copy_ImgTmb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_Copy_ImgTmb.Click
        Try
            If DAT_ImageMenu_Picture IsNot Nothing Then
                '*PICTUREBOX IMAGE
                CopyToClipboard(DAT_ImageMenu_Picture, Me, 10)
            End If
        Catch ex As Exception
            Update_LOG("ERROR [TSM_Copy_ImgTmb_Click] [" & ex.Message & "]", False)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the full-size image from the file in Tag, so the copy can differ from the scaled
    ''' picture shown on screen.
    ''' </summary>
    Private Sub TSM_Copy_Img_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_Copy_Img.Click
        Try
            If DAT_ImageMenu_Picture IsNot Nothing Then
                'FILE IMAGE
                If DAT_ImageMenu_Picture.tag <> "" Then
                    ' Image.FromFile throws if the file is missing or is not an image. The
                    ' exception is logged below.
                    CopyToClipboard(Image.FromFile(Path.GetFullPath(DAT_ImageMenu_Picture.tag)), Me, 10)
                End If

            End If
        Catch ex As Exception
            Update_LOG("ERROR [TSM_Copy_Img_Click] [" & ex.Message & "]", False)
        End Try
    End Sub

    ''' <summary>
    ''' Passes the path string instead of an image, so CopyToClipboard receives the file path
    ''' itself.
    ''' </summary>
    Private Sub TSM_Copy_Img_File_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_Copy_Img_File.Click
        Try
            If DAT_ImageMenu_Picture IsNot Nothing Then
                'FILE IMAGE
                If DAT_ImageMenu_Picture.tag <> "" Then
                    'FILE IMAGE COPY
                    CopyToClipboard(DAT_ImageMenu_Picture.tag, Me, 10)
                End If

            End If
        Catch ex As Exception
            Update_LOG("ERROR [TSM_Copy_Img_File_Click] [" & ex.Message & "]", False)
        End Try
    End Sub


    ''' <summary>
    ''' A right-click on a banner that has both an image and a file path opens the image menu. Any
    ''' click on an empty banner opens CMS_NoImage instead.
    ''' </summary>
    Private Sub PB_SearchBanner_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_SearchBanner.Click
        Try
            ' The image check and the Tag check must both pass. A banner with an image but an
            ' empty Tag still counts as having no image.
            If PB_SearchBanner.Image Is Nothing = False And PB_SearchBanner.Tag <> "" Then
                'Only for Right-Click
                If e.Button = Windows.Forms.MouseButtons.Right Then
                    ' Storing the banner here makes the TSM_Browse_Path and TSM_Copy_* items above
                    ' act on it.
                    DAT_ImageMenu_Picture = PB_SearchBanner
                    '[HIDE THUMB COPY]
                    TSM_Copy_ImgTmb.Visible = False
                    '*SHOW CMS AT CURRENT MOUSE POSITION
                    CMS_Images.Show(Cursor.Position.X - 5, Cursor.Position.Y - 5)
                End If
            Else
                ' The -5 offset puts the menu's corner just under the cursor, so it opens beneath
                ' the pointer.
                CMS_NoImage.Show(Cursor.Position.X - 5, Cursor.Position.Y - 5)
            End If

        Catch ex As Exception
            Update_LOG("ERROR [PB_SearchBanner_Click] [" & ex.Message & "]", False)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes poster and backdrop subfolders whose name matches no movie id in the database. It
    ''' refuses to run while the tree or the program is still loading.
    ''' </summary>
    Private Sub PB_CompactDB_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PB_CompactDB.Click, Label_CompactDB.Click
        ' CT is the number of subfolders in the current image folder and CP is how many have been
        ' handled, for the progress bar.
        Dim CT As Double
        Dim CP As Double
        Try
            If PRV_TreeRefreshing = True Or PRG_Loading = True Then
                MessageBox.Show("Please wait until DB has finished to load!", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            If MessageBox.Show("Compacting database will remove all posters and wallpapers of movies that are no longer present in the DB." & vbNewLine & vbNewLine & "Do you want to continue?", PRG_Name, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.No Then Exit Sub

            Update_Status("Compacting database... please wait...", False)

            PRV_DB_Movies.DB_Open("", "")

            'ADD IMAGE PATHS IN ORDER AS NAME AND LOCATION
            Dim IMG_PTHS(1) As String
            ' Posters are processed first, then backdrops. Each entry is the parent folder whose
            ' subfolders are named by movie id.
            IMG_PTHS(0) = DB_PATH_Images_Poster
            IMG_PTHS(1) = DB_PATH_Images_Backdrop


            Dim IMG_SPATH As String
            Dim IMG_SDIR As String
            Dim IMG_NAME As String
            Dim IMG_COUNT As Double

            IMG_SPATH = ""
            IMG_SDIR = ""

            Dim ID_VALUES As Hashtable
            ID_VALUES = New Hashtable

            'COLLECT MOVIE IDs
            For i = 0 To PRV_DB_Movies.RS_Data.Length - 1
                ' Rows with id [INTERNAL_USE] are skipped, and an id that repeats is stored once.
                If PRV_DB_Movies.RS_Data(i).Item("id") <> "[INTERNAL_USE]" Then
                    If ID_VALUES.ContainsKey(PRV_DB_Movies.RS_Data(i).Item("id")) = False Then ID_VALUES.Add(PRV_DB_Movies.RS_Data(i).Item("id"), PRV_DB_Movies.RS_Data(i).Item("id"))
                End If
            Next

            '------------

            PBAR_Tree.Visible = True

            For Each soArray As String In IMG_PTHS
                ' The status text shows the last segment of GetDirectoryName(IMG_SPATH). For a
                ' path "C:\DB\Posters\" that is "C:\DB\Posters", shown as "Posters".
                IMG_SPATH = soArray
                '------------------------------------------------------------
                '-CLEAN IMAGE FOLDERS
                '------------------------------------------------------------
                Update_Status("Compacting database... please wait... cleaning [" & System.IO.Path.GetDirectoryName(IMG_SPATH).Substring(System.IO.Path.GetDirectoryName(IMG_SPATH).LastIndexOf("\") + 1) & "]", False)

                ' If listing an image folder throws, for example because it does not exist, that
                ' folder type is skipped silently and the next one is processed.
                Try
                    Dim soArray2() As String = Directory.GetDirectories(IMG_SPATH)
                    CT = soArray2.Length
                    CP = 0

                    For Each soArray3 As String In soArray2
                        IMG_SDIR = soArray3
                        CP += 1

                        IMG_NAME = System.IO.Path.GetFileName(IMG_SDIR)

                        '-SEARCH PATHS THAT ARE NOT IN THE DB
                        PRV_DB_Movies.RS_Search("id='" & IMG_NAME & "'")
                        ' Each image subfolder is named after a movie id. A folder with no
                        ' matching DB row is deleted with all its contents. A delete that fails is
                        ' not counted, and the loop moves on.
                        If PRV_DB_Movies.RS_SearchResult.Length = 0 Then
                            Try
                                'DELETE FOLDER
                                Directory.Delete(IMG_SDIR, True)
                                ' IMG_COUNT counts deleted subfolders, one per movie id, and is
                                ' the number shown in the closing message.
                                IMG_COUNT += 1
                            Catch ex As Exception

                            End Try
                        End If

                        Try
                            ' Percentage of subfolders handled. For example, CP=3 and CT=8 gives
                            ' 300/8=37.5, floored to 37. If setting Value throws, the bar is set
                            ' to 100 and the loop continues.
                            PBAR_Tree.Value = Math.Floor(CP * 100 / CT)
                        Catch ex As Exception
                            PBAR_Tree.Value = 100
                        End Try

                        ' DoEvents keeps the form repainting during a long scan. It also lets
                        ' other UI events run before the loop ends.
                        Application.DoEvents()
                    Next

                Catch ex As Exception

                End Try

            Next

            '-------------------

            '*RESTORE STATUS
            Update_Status("", False)
            Me.set_FormTitle()
            PBAR_Tree.Visible = False

            '----------------------------------------------------------

            'Win MessageBox
            If IMG_COUNT = 0 Then
                ' IMG_COUNT still 0 after both folders means no subfolder was removed.
                MessageBox.Show("No images to delete! Database is already optimized.", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Removed " & FormatNumber(IMG_COUNT, 0) & " images", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            Update_LOG("ERROR [PB_CompactDB_Click] [" & ex.Message & "]", True)
        End Try

    End Sub

    ''' <summary>
    ''' Click has already toggled the checkbox. If the database is being saved, the toggle is
    ''' reversed here so the box keeps showing the stored value.
    ''' </summary>
    Private Sub CK_Watched_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CK_Watched.Click
        'UPDATE MOVIE WATCHED STATUS
        Try
            If CheckDBState() = False Then
                If CK_Watched.Checked = True Then
                    CK_Watched.Checked = False
                Else
                    CK_Watched.Checked = True
                End If

            Else

                ' Node names start with the movie id followed by "\", so element 0 of the split is
                ' the id.
                Dim TreeMovie() As String = TreeView_TV.SelectedNode.Name.Split("\")
                ' Only child nodes are movies. Root nodes are categories and are ignored.
                If TreeView_TV.SelectedNode.Parent Is Nothing = False Then
                    'MOVIE
                    If PRV_DB_Movies.RS_Search("id='" & TreeMovie(0) & "'") Then
                        ' The update is made only when exactly one row has this id. Zero or
                        ' duplicate matches change nothing.
                        If PRV_DB_Movies.RS_SearchResult.Length = 1 Then

                            Dim status As String = ""
                            If CK_Watched.Checked = True Then status = "Y" Else status = "N"
                            PRV_DB_Movies.RS_SearchResult(0).Item("watched") = status
                            DB_SaveXML(False)

                            'UPDATE THE MOVIE ICON
                            If CK_Watched.Checked = True Then
                                ' ImageKey and SelectedImageKey are set together so the icon stays
                                ' the same whether or not the node is selected.
                                TreeView_TV.SelectedNode.ImageKey = "Watched"
                                TreeView_TV.SelectedNode.SelectedImageKey = "Watched"
                            Else
                                TreeView_TV.SelectedNode.ImageKey = "ToWatch"
                                TreeView_TV.SelectedNode.SelectedImageKey = "ToWatch"
                            End If

                        End If
                    End If
                End If

            End If

        Catch ex As Exception
            Update_LOG("ERROR [CK_Watched_Click] [" & ex.Message & "]", True)
        End Try
    End Sub


    Private Sub CB_Movie_Location_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CB_Movie_Location.KeyUp
        ' Typing in the location box shows the image of PB_Location_M on the save button.
        ' PB_Location_Click switches it to PB_Location_C's image after saving.
        PB_Location.Image = PB_Location_M.Image
    End Sub

    ''' <summary>
    ''' Saves the combo text as the selected movie's location. Unlike CK_Watched_Click, it does not
    ''' check for a parent node, so a category node only saves if its id matches exactly one row.
    ''' </summary>
    Private Sub PB_Location_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PB_Location.Click
        'UPDATE MOVIE LOCATION

        If CheckDBState() = False Then Exit Sub

        Try
            If TreeView_TV.SelectedNode Is Nothing = False Then
                '*******************************************
                'SELECT THE ID IN THE HIDDEN TREE ITEM
                Dim TreeMovie() As String = TreeView_TV.SelectedNode.Name.Split("\")
                ' A location can be saved only when exactly one database row has the node's id.
                If PRV_DB_Movies.RS_Search("id='" & TreeMovie(0) & "'") Then
                    If PRV_DB_Movies.RS_SearchResult.Length = 1 Then

                        Dim location As String = CB_Movie_Location.Text
                        PRV_DB_Movies.RS_SearchResult(0).Item("location") = location
                        DB_SaveXML(False)

                        '*ADD LOCATION TO DROPDOWN IF NOT PRESENT
                        If location <> "" Then
                            Dim loc_add As Boolean = True
                            '*PRESENT IN THE LIST?
                            For i = 0 To CB_Movie_Location.Items.Count - 1
                                ' A location already in the list is not added again. An empty
                                ' location is saved to the movie but never added to the list.
                                If CB_Movie_Location.Items(i) = location Then
                                    loc_add = False
                                    Exit For
                                End If
                            Next

                            If loc_add = True Then CB_Movie_Location.Items.Add(location)
                        End If

                        PB_Location.Image = PB_Location_C.Image

                        'REMOVE FOCUS TO FORCE UPDATE ON THE TEXTBOX
                        Label_About.Focus()
                    End If
                End If
            End If
        Catch ex As Exception
            ' Focus moves to Label_About before this point so the combo box loses focus.
            Update_LOG("ERROR [PB_Location_Click] [" & ex.Message & "]", True)
        End Try
    End Sub

    Private Sub CB_Movie_Location_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CB_Movie_Location.MouseClick
        ' Clicking into the box shows the same edited-state icon as typing.
        PB_Location.Image = PB_Location_M.Image
    End Sub

    Private Sub Label_Video_URL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_Video_URL.Click
        Try
            ' Tag holds the video address. Process.Start opens it with the system's default
            ' handler.
            If Label_Video_URL.Tag <> "" Then Process.Start(Label_Video_URL.Tag)
        Catch ex As Exception
            Update_LOG("ERROR [Label_Video_URL_Click] [" & ex.Message & "]", True)
        End Try
    End Sub

    '===========================================================================================================

    Private Function CheckDBState() As Boolean
        ' Returns False and warns the user while PRV_DB_Saving is True, otherwise True. Callers
        ' treat False as "do nothing now".
        If PRV_DB_Saving = True Then
            MessageBox.Show("Currently the database is being saved. Please wait until the operation is finished!", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            CheckDBState = False
        Else
            CheckDBState = True
        End If

    End Function

    '===========================================================================================================
    '*SEARCH BOX
    '===========================================================================================================
    Private Sub PB_Search_Movie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_Search_Movie.Click
        ' Searches again only when the box text differs from the last searched text in
        ' FILTER_Text.
        If FILTER_Text <> TB_Filter.Text Then search_Movie()
    End Sub

    Private Sub TB_Filter_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TB_Filter.KeyUp
        'SEARCH BOX PRESSED ENTER
        If e.KeyCode = Keys.Enter And FILTER_Last <> TB_Filter.Text Then
            search_Movie()
        End If
    End Sub

    Private Sub remove_Highlight()
        'REMOVE HIGHLIGHT OF ALL MOVIES
        Try
            ' -1 marks that no first match is stored.
            FILTER_PosCat = -1
            FILTER_PosName = -1
            FILTER_Last = ""
            FILTER_Highlight = False

            ' Walks category nodes and their direct movie children. Only Gold backgrounds, the
            ' search highlight, are reset to White.
            For c = 0 To TreeView_TV.Nodes.Count - 1
                For m = 0 To TreeView_TV.Nodes(c).Nodes.Count - 1
                    If TreeView_TV.Nodes(c).Nodes(m).BackColor = Color.Gold Then TreeView_TV.Nodes(c).Nodes(m).BackColor = Color.White
                Next
            Next

        Catch ex As Exception
            Update_LOG("ERROR [remove_Highlight] [" & ex.Message & "]", False)
        End Try
    End Sub

    ''' <summary>
    ''' Highlights every movie whose text contains the box text, ignoring case, and scrolls to the
    ''' first match.
    ''' </summary>
    Private Sub search_Movie()
        Try

            If CheckDBState() = False Then Exit Sub
            If PRV_TreeRefreshing = True Or PRG_Loading = True Then
                show_LoadingMsg()
                Exit Sub
            End If
            If TreeView_TV.Nodes.Count = 0 Then
                MessageBox.Show("The database is empty! Add a movie first :)", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' Old highlights are cleared first, so each search shows only its own matches.
            If FILTER_Highlight = True Then remove_Highlight()

            'CHECK FOR NO STRING
            TB_Filter.Text = Trim(TB_Filter.Text)
            ' An emptied box after an earlier search acts as a clear.
            If TB_Filter.Text = "" And FILTER_Text <> "" Then
                'REMOVE HILIGHTS
                PB_Search_Clear_Click(Nothing, Nothing)
                Exit Sub
            End If

            FILTER_Highlight = True
            FILTER_Text = TB_Filter.Text

            Dim FOUND As Boolean = False

            'TREE SEARCH HIGHLIGHTER
            For c = 0 To TreeView_TV.Nodes.Count - 1
                For m = 0 To TreeView_TV.Nodes(c).Nodes.Count - 1
                    ' Both sides are upper-cased, so "ali" matches "Alien" and "ALIENS". InStr
                    ' returns a position of 1 or more when the text is found.
                    If InStr(TreeView_TV.Nodes(c).Nodes(m).Text.ToUpper, TB_Filter.Text.ToUpper) > 0 Then
                        '---------------------------------------
                        '-FOUND MOVIE
                        '---------------------------------------
                        If FOUND = False Then
                            ' The first match is scrolled into view. Later matches only expand
                            ' their category so they can be seen.
                            TreeView_TV.Nodes(c).Nodes(m).EnsureVisible()
                        Else
                            TreeView_TV.Nodes(c).Expand()
                        End If

                        TreeView_TV.Nodes(c).Nodes(m).BackColor = Color.Gold
                        If FOUND = False Then
                            ' The position of the first match is kept for the final scroll.
                            FILTER_PosCat = c
                            FILTER_PosName = m
                        End If
                        FOUND = True
                    End If
                Next
            Next

            If FOUND = False Then
                MessageBox.Show("Movie not found!", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                'FOCUS TO THE ITEM
                TreeView_TV.Nodes.Item(FILTER_PosCat).Nodes(FILTER_PosName).EnsureVisible()
            End If

        Catch ex As Exception
            Update_LOG("ERROR [search_Movie] [" & ex.Message & "]", False)
        End Try
    End Sub

    ''' <summary>
    ''' search_Movie also calls this handler with Nothing arguments, which works because sender and
    ''' e are not used.
    ''' </summary>
    Private Sub PB_Search_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_Search_Clear.Click
        'CLEAR SEARCH AND HIGHLIGHTS
        If CheckDBState() = False Then Exit Sub
        If PRV_TreeRefreshing = True Or PRG_Loading = True Then
            show_LoadingMsg()
            Exit Sub
        End If

        'CLEAR SEARCH BOX
        TB_Filter.Text = ""
        ' Clearing FILTER_Text lets the next non-empty search run even if its text matches the
        ' previous one.
        FILTER_Text = ""
        remove_Highlight()

    End Sub


End Class
