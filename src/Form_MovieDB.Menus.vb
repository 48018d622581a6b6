' Event handlers for the movie database form's menus, buttons and detail controls. Changing a
' movie's category adds it under the new category, then deletes the old entry and refreshes that
' movie in the tree. The image menu items act on DAT_ImageMenu_Picture, which the banner click
' sets before showing the menu; that control's Tag holds the image's file path. Compacting deletes
' image folders whose names match no movie id. The watched and location handlers write into the
' searched record and save the XML, but only after CheckDBState confirms no save is running.
Partial Public Class Form_MovieDB
	Inherits System.Windows.Forms.Form

#Region "Tree Utility"

	''' <summary>
	''' Moves the movie remembered in PRV_TreeMovieID and PRV_TreeMovieName to the category picked
	''' in the combo. It is ignored while PRG_Loading is set, for the first entry (index 0), and
	''' when no movie or category text is present.
	''' </summary>
	Private Sub TSCB_Movie_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSCB_Movie.SelectedIndexChanged
		Try
			If Module_Functions.PRG_Loading = True Then Exit Sub
			If TSCB_Movie.SelectedIndex > 0 And PRV_TreeMovieID <> "" And TSCB_Movie.Text <> "" Then
				'Get the selected category
				Dim DAT_NEW_CATEGORY As String = TSCB_Movie.Text
				'Hide the menu
				Me.CMS_Movie.Visible = False
				If Me.Add_MovieToDB(Me.PRV_TreeMovieID, Me.PRV_TreeMovieName, DAT_NEW_CATEGORY) = True Then
					' The old entry is deleted only after the add under the new category succeeds,
					' so a failed add leaves the existing entry in place.
					Delete_Movie(Me.PRV_TreeMovieID, True)
					'Now refresh only this movie
					Refresh_MovieTree(Me.PRV_TreeMovieID, False)
				End If
			End If
		Catch ex As Exception

		End Try

	End Sub

#End Region

#Region "Buttons"

	Private Sub PB_Facebook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_Facebook.Click
		Process.Start(Module_Internet.WEB_Facebook_URL)
	End Sub

#End Region

#Region "Image Menu"

	''' <summary>
	''' Opens the folder that holds the image file named in the picture's Tag, with a trailing
	''' backslash added to the directory path.
	''' </summary>
	Private Sub TSM_Browse_Path_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_Browse_Path.Click
		Try
			If Me.DAT_ImageMenu_Picture IsNot Nothing Then
				If Me.DAT_ImageMenu_Picture.tag <> "" Then
					Process.Start(IO.Path.GetDirectoryName(Me.DAT_ImageMenu_Picture.tag) & "\")
				End If
			End If
		Catch ex As Exception

		End Try

	End Sub
	''' <summary>
	''' Passes the picture control itself, so the copied image is the one currently shown.
	''' </summary>
	Private Sub TSM_Copy_ImgTmb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_Copy_ImgTmb.Click
		Try
			If Me.DAT_ImageMenu_Picture IsNot Nothing Then
				Module_Functions.CopyToClipboard(Me.DAT_ImageMenu_Picture, Me, 10)
			End If
		Catch ex As Exception

		End Try
	End Sub
	''' <summary>
	''' Loads the full image from the file path in Tag, so the copy comes from the file on disk
	''' rather than the displayed picture.
	''' </summary>
	Private Sub TSM_Copy_Img_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_Copy_Img.Click
		Try
			If Me.DAT_ImageMenu_Picture IsNot Nothing Then
				If Me.DAT_ImageMenu_Picture.tag <> "" Then
					Module_Functions.CopyToClipboard(Drawing.Image.FromFile(Me.DAT_ImageMenu_Picture.tag), Me, 10)
				End If
			End If
		Catch ex As Exception

		End Try
	End Sub
	''' <summary>
	''' Passes the path string rather than an image to CopyToClipboard.
	''' </summary>
	Private Sub TSM_Copy_Img_File_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_Copy_Img_File.Click
		Try
			If Me.DAT_ImageMenu_Picture IsNot Nothing Then
				If Me.DAT_ImageMenu_Picture.tag <> "" Then
					Module_Functions.CopyToClipboard(Me.DAT_ImageMenu_Picture.tag, Me, 10)
				End If
			End If
		Catch ex As Exception

		End Try

	End Sub

#End Region

#Region "Backdrop Show Menu"

	''' <summary>
	''' A right click with an image and a path sets the banner as the target of the image menu and
	''' hides the thumbnail copy item. Any click without an image or path shows CMS_NoImage. A left
	''' click on a loaded banner does nothing. Both menus open 5 pixels up and left of the cursor.
	''' </summary>
	Private Sub PB_SearchBanner_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB_SearchBanner.Click
		Try
			If Me.PB_SearchBanner.Image IsNot Nothing And Me.PB_SearchBanner.Tag <> "" Then
				If e.Button = Windows.Forms.MouseButtons.Right Then
					Me.DAT_ImageMenu_Picture = Me.PB_SearchBanner
					Me.TSM_Copy_ImgTmb.Visible = False
					Me.CMS_Images.Show(Windows.Forms.Cursor.Position.X - 5, Windows.Forms.Cursor.Position.Y - 5)
				End If
			Else
				Me.CMS_NoImage.Show(Windows.Forms.Cursor.Position.X - 5, Windows.Forms.Cursor.Position.Y - 5)
			End If
		Catch ex As Exception

		End Try

	End Sub


#End Region

#Region "Settings Menu"
	Private Sub PB_CompactDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_CompactDB.Click, Label_CompactDB.Click
		' Compacting is refused while the tree is refreshing or the program is loading.
		If Me.PRV_TreeRefreshing = True Or Module_Functions.PRG_Loading = True Then
			MessageBox.Show("Please wait until DB has finished to load!", Module_Functions.PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
			Exit Sub
		End If
		If MessageBox.Show("Compacting database will remove all posters and wallpapers of movies that are no longer present in the DB." & vbCrLf & vbCrLf & "Do you want to continue?", Module_Functions.PRG_Name, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.No Then Exit Sub
		Update_Status("Compacting database... please wait...")
		Me.PRV_DB_Movies.DB_Open("", "")
		'find total files, delete orphans
		Dim DAT_DIRECTORIES() As String = {DB_PATH_Images_Poster, DB_PATH_Images_Backdrop}
		Dim DAT_DIR_SUB() As String
		Dim DAT_DIR_THIS As String = ""
		Dim DAT_DIR_ID As String = ""
		Dim DAT_DIR_IMG As String = ""
		Dim DAT_IMG_LIST As New Collections.Hashtable
		Dim DAT_DEL_COUNT As Double
		' Collects each movie id once, skipping the [INTERNAL_USE] record. ContainsKey stops
		' duplicate ids from raising an error on Add.
		For i As Integer = 0 To Me.PRV_DB_Movies.RS_Data.Length - 1
			If Me.PRV_DB_Movies.RS_Data(i)("id") <> "[INTERNAL_USE]" Then
				If Not DAT_IMG_LIST.ContainsKey(Me.PRV_DB_Movies.RS_Data(i)("id")) Then
					DAT_IMG_LIST.Add(Me.PRV_DB_Movies.RS_Data(i)("id"), Me.PRV_DB_Movies.RS_Data(i)("id"))
				End If
			End If
		Next
		Me.PBAR_Tree.Visible = True
		Dim DAT_File_Max As Double
		Dim DAT_File_done As Double
		For Each DAT_DIR_THIS In DAT_DIRECTORIES
			' Shows the last folder name of the directory part of the path. For a path like
			' C:\Data\Poster\, GetDirectoryName gives C:\Data\Poster and the text after the last
			' backslash is Poster.
			Update_Status("Compacting database... please wait... cleaning [" & IO.Path.GetDirectoryName(DAT_DIR_THIS).Substring(IO.Path.GetDirectoryName(DAT_DIR_THIS).LastIndexOf("\") + 1) & "]")
			Try
				' If the directory is missing or unreadable, the outer Catch skips that directory
				' and goes on to the next one.
				DAT_DIR_SUB = IO.Directory.GetDirectories(DAT_DIR_THIS)
				DAT_File_Max = DAT_DIR_SUB.Length
				DAT_File_done = 0
				For Each DAT_DIR_IMG In DAT_DIR_SUB
					'A folder
					DAT_File_done += 1
					'If the ID is not valid in the XML database, delete
					DAT_DIR_ID = IO.Path.GetFileName(DAT_DIR_IMG)
					' Each subfolder name is taken as a movie id. A search with no results marks
					' the folder as an orphan.
					Me.PRV_DB_Movies.RS_Search("id='" & DAT_DIR_ID & "'")
					If Me.PRV_DB_Movies.RS_SearchResult.Length = 0 Then
						'Delete the folder
						Try
							' The count is raised after the delete, so a folder that could not be
							' deleted is not counted.
							IO.Directory.Delete(DAT_DIR_IMG, True)
							DAT_DEL_COUNT += 1
						Catch ex As Exception
							'Failed to delete...
						End Try

					End If
					'Show progress bar
					Try
						' Percent of folders done, rounded down. For example, 3 of 8 folders gives
						' Floor(37.5) = 37. If setting the value fails, the bar is set to 100.
						Me.PBAR_Tree.Value = Math.Floor(DAT_File_done * 100 / DAT_File_Max)
					Catch ex As Exception
						Me.PBAR_Tree.Value = 100
					End Try
					' Lets the form repaint the progress bar and status while the loop runs on the
					' UI thread.
					Application.DoEvents()
				Next
			Catch ex As Exception
				'Dir gone?
			End Try
		Next
		Update_Status("")
		Me.PBAR_Tree.Visible = False
		'Finish!
		If DAT_DEL_COUNT = 0 Then
			MessageBox.Show("No images to delete! Database is already optimized.", Module_Functions.PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Information)
		Else
			MessageBox.Show("Removed " & FormatNumber(DAT_DEL_COUNT, 0) & " images", Module_Functions.PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Information)
		End If
	End Sub

#End Region

#Region "Set Watched Status"

	Private Sub CK_Watched_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CK_Watched.Click
		' While a save is running, the handler flips the check back, undoing the toggle the click
		' made, and stores nothing.
		If Me.CheckDBState = False Then
			If Me.CK_Watched.Checked = True Then
				Me.CK_Watched.Checked = False
			Else
				Me.CK_Watched.Checked = True
			End If
			Exit Sub
		End If
		' The node Name is split on backslashes, and its first part is the movie id.
		Dim DAT_TREE_INFO() As String = Me.TreeView_TV.SelectedNode.Name.Split("\")
		' Only child nodes are updated.
		If Me.TreeView_TV.SelectedNode.Parent IsNot Nothing Then
			If Me.PRV_DB_Movies.RS_Search("id='" & DAT_TREE_INFO(0) & "'") Then
				' The value is written only when exactly one record matches the id.
				If Me.PRV_DB_Movies.RS_SearchResult.Length = 1 Then
					'Save new value
					Dim DAT_NEW_VALUE As String = ""
					' Watched status is stored as "Y" or "N".
					If Me.CK_Watched.Checked = True Then DAT_NEW_VALUE = "Y" Else DAT_NEW_VALUE = "N"
					Me.PRV_DB_Movies.RS_SearchResult(0)("watched") = DAT_NEW_VALUE
					Me.DB_SaveXML(False)
					'Now update the tree
					If Me.CK_Watched.Checked = True Then
						' The node icon follows the new state, using the "Watched" or "ToWatch"
						' image keys.
						Me.TreeView_TV.SelectedNode.ImageKey = "Watched"
						Me.TreeView_TV.SelectedNode.SelectedImageKey = "Watched"
					Else
						Me.TreeView_TV.SelectedNode.ImageKey = "ToWatch"
						Me.TreeView_TV.SelectedNode.SelectedImageKey = "ToWatch"
					End If
				End If
			End If
		End If
	End Sub

#End Region

#Region "Set Location"

	''' <summary>
	''' Typing swaps in the PB_Location_M icon to show an unsaved location. PB_Location_Click
	''' restores the PB_Location_C icon once the location is saved.
	''' </summary>
	Private Sub CB_Movie_Location_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CB_Movie_Location.KeyUp
		'Change the icon to LOAD
		Me.PB_Location.Image = Me.PB_Location_M.Image
	End Sub
	Private Sub PB_Location_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_Location.Click
		If Me.CheckDBState = False Then Exit Sub
		Try
			If Me.TreeView_TV.SelectedNode IsNot Nothing Then
				Dim DAT_TREE_INFO() As String = Me.TreeView_TV.SelectedNode.Name.Split("\")
				If Me.PRV_DB_Movies.RS_Search("id='" & DAT_TREE_INFO(0) & "'") = True Then
					If Me.PRV_DB_Movies.RS_SearchResult.Length = 1 Then
						' An empty location is still saved to the record but is not added to the
						' drop-down list.
						Dim DAT_LOCATION As String = Me.CB_Movie_Location.Text
						Me.PRV_DB_Movies.RS_SearchResult(0)("location") = DAT_LOCATION
						'Save!
						Me.DB_SaveXML(False)
						'Add item if does not exists
						If DAT_LOCATION <> "" Then
							Dim DAT_DO_ADD As Boolean = True
							' Scans the existing items so the same location is not listed twice.
							For i As Integer = 0 To Me.CB_Movie_Location.Items.Count - 1
								If Me.CB_Movie_Location.Items(i) = DAT_LOCATION Then
									DAT_DO_ADD = False
									Exit For
								End If
							Next
							If DAT_DO_ADD = True Then Me.CB_Movie_Location.Items.Add(DAT_LOCATION)
						End If


						'Replace coloured drive icon
						Me.PB_Location.Image = Me.PB_Location_C.Image

						'Set focus out of textbox to force DROP DOWN
						Me.Label_About.Focus()
					End If
				End If
			End If
		Catch ex As Exception

		End Try

	End Sub
	''' <summary>
	''' Clicking the combo also marks the location as unsaved by swapping in the PB_Location_M icon.
	''' </summary>
	Private Sub CB_Movie_Location_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CB_Movie_Location.MouseClick
		Me.PB_Location.Image = Me.PB_Location_M.Image
	End Sub

#End Region

	Private Sub Label_Video_URL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_Video_URL.Click
		'Run the Trailer
		Try
			' Tag holds the trailer address, which Process.Start opens with the system's default
			' handler.
			If Me.Label_Video_URL.Tag <> "" Then
				Process.Start(Me.Label_Video_URL.Tag)
			End If
		Catch ex As Exception

		End Try
	End Sub

	''' <summary>
	''' Shows a warning and returns False while PRV_DB_Saving is set. Callers stop their edit when
	''' it returns False.
	''' </summary>
	Private Function CheckDBState() As Boolean
		If Me.PRV_DB_Saving = True Then
			MessageBox.Show("Currently the database is being saved. Please wait until the operation is finished!", Module_Functions.PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
			Return False
		End If
		Return True
	End Function


End Class
