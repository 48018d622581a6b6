' Resets the tab backgrounds, keeps rolling zip backups of the XML database, builds the category
' and movie tree from the movie record set, clears the detail and search controls, and writes the
' record set back to the XML database file. Refresh_MovieTree opens PRV_DB_Movies and reads
' RS_Data. When asked, it first downloads movie data and re-adds each movie, then groups every
' movie row under a top-level category node. DB_SaveXML writes the same rows to a temporary file
' and then copies it over PRV_DBFile_Movies. PRV_TreeRefreshing and PRV_DB_Saving are flags held
' while these long passes pump messages through DoEvents.
Imports System.Windows.Forms
Imports System.IO
Imports Microsoft.VisualBasic.FileIO

Partial Public Class Form_MovieDB
    Inherits Form

    ''' <summary>
    ''' Because PRG_UseSkin is set to False before the check below, the second branch always runs:
    ''' the form loses its background image, and every tab is left with a plain WhiteSmoke colour
    ''' and no image.
    ''' </summary>
    Public Sub setSkinBG()
        PRG_UseSkin = False
        TabPage_AddSeries.BackgroundImage = Nothing
        TabPage_Series.BackgroundImage = Nothing
        TabPage_Cast.BackgroundImage = Nothing
        TabPage_Posters.BackgroundImage = Nothing
        TabPage_Fanart.BackgroundImage = Nothing
        TabPage_Video.BackgroundImage = Nothing
        TabPage_AddSeries.BackColor = Color.WhiteSmoke
        TabPage_Series.BackColor = Color.WhiteSmoke
        TabPage_Cast.BackColor = Color.WhiteSmoke
        TabPage_Posters.BackColor = Color.WhiteSmoke
        TabPage_Fanart.BackColor = Color.WhiteSmoke
        TabPage_Video.BackColor = Color.WhiteSmoke
        If PRG_UseSkin = True Then
            Me.BackgroundImage = FRM_Background
            Me.BackColor = Color.Lavender
        Else
            Me.BackgroundImage = Nothing
            Me.BackColor = Color.Lavender
        End If
    End Sub


    ''' <summary>
    ''' Prunes the BackupDB folder and then zips the database's XML files under a timestamped name.
    ''' An error while pruning is logged and the zip is still attempted. Any other error is
    ''' swallowed, and the status text may stay set.
    ''' </summary>
    Private Sub Backup_Database()
        Dim FILE_BK As String
        Dim File_NO As String

        Try
            Update_Status("Backup database in progress... please wait...")
            Try
                Dim DB_Backups() As String
                ' If the BackupDB folder is missing, GetFiles throws, the inner Catch logs it, and
                ' the method goes on to build the zip.
                DB_Backups = Directory.GetFiles(DAT_Path & "BackupDB\")
                ' Deletes the first listed file and re-reads the folder until fewer than 20 files
                ' remain, so at most 20 backups exist once the new zip is added. The file removed
                ' is whichever one GetFiles lists first.
                Do Until DB_Backups.Length < 20
                    File.Delete(DB_Backups(0))
                    DB_Backups = Directory.GetFiles(DAT_Path & "BackupDB\")
                    System.Windows.Forms.Application.DoEvents()
                Loop
            Catch ex As Exception
                Update_LOG("ERROR [Backup_Database.FileDelete()]: " & ex.Message)
            End Try
            ' Builds a yyyyMMdd_HHmmss stamp. Right("0" & 7, 2) gives "07", and Right("0" & 12, 2)
            ' gives "12", so each part is always two digits.
            File_NO = Now.Year & Strings.Right("0" & Now.Month, 2) & Strings.Right("0" & Now.Day, 2) & "_" & Strings.Right("0" & Now.Hour, 2) & Strings.Right("0" & Now.Minute, 2) & Strings.Right("0" & Now.Second, 2)
            FILE_BK = DAT_Path & "BackupDB\dbMovies_BK_" & File_NO & ".zip"
            ' The archive path built above, the DB_PATH folder and an *.xml pattern are passed to
            ' CreateZIP.
            CreateZIP(FILE_BK, DB_PATH, "*.xml", "")
            Update_Status("")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Three modes. With no arguments, the tree is cleared and rebuilt from RS_Data. With
    ''' my_ForceUpdate, every movie is downloaded and re-added before the rebuild. With
    ''' my_AddMovieID, only that movie is downloaded and its node is appended to the existing tree.
    ''' </summary>
    Private Sub Refresh_MovieTree(Optional ByVal my_AddMovieID As String = "", Optional ByVal my_ForceUpdate As Boolean = False)
        ' A missing database file exits silently and leaves the tree untouched.
        If File.Exists(PRV_DBFile_Movies) = False Then Exit Sub
        ' The five columns opened here are the ones both loops below read. On failure the method
        ' exits before PRV_TreeRefreshing is set.
        If PRV_DB_Movies.DB_Open("", "id|title|category|location|watched") = False Then
            System.Windows.Forms.MessageBox.Show("Cannot open DB! Error:" & vbNewLine & vbNewLine & PRV_DB_Movies.DB_Error, PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Try
            'PROGRESS BAR
            PRV_TreeRefreshing = True
            Me.Cursor = Cursors.WaitCursor
            PBAR_Tree.Visible = True
            PBAR_Tree.Value = 0
            If my_ForceUpdate = True Then
                Update_Status("Updating database... please wait...")
            Else
                Update_Status("Loading database... please wait...")
            End If
            Dim XDoc As System.Xml.XmlNodeList = Nothing
            Dim XNode As System.Xml.XmlNode = Nothing
            Dim FRM_Loaded As Boolean = False

            If my_AddMovieID = "" Then
                TreeView_TV.Nodes.Clear()
            End If
            ' FRM_Loaded marks an empty tree, so adding a movie to an empty tree still gets the
            ' final sort and expand.
            If TreeView_TV.Nodes.Count = 0 Then
                FRM_Loaded = True
            End If
            ' The Hashtable is keyed by id, so duplicate rows are downloaded once, each with the
            ' category of the first row seen. Forced updates take every row except the internal
            ' header row; an add takes only the matching id.
            If (my_ForceUpdate = True) Or (my_AddMovieID <> "") Then 'FORCE UPDATE
                Dim SearchMovie_items As New Collections.Hashtable
                Dim Current_Category As String = ""
                For TreeRow As Integer = 0 To PRV_DB_Movies.RS_Data.Length - 1
                    If ((PRV_DB_Movies.RS_Data(TreeRow).Item("id") <> "[INTERNAL_USE]") And my_ForceUpdate) Or (PRV_DB_Movies.RS_Data(TreeRow).Item("id") = my_AddMovieID) Then
                        If SearchMovie_items.ContainsKey(PRV_DB_Movies.RS_Data(TreeRow).Item("id")) = False Then
                            Current_Category = Read_DSItem(PRV_DB_Movies.RS_Data(TreeRow).Item("category"))
                            ' A blank category falls back to "Movies". The tree loop below applies
                            ' the same rule.
                            If Current_Category = "" Then Current_Category = "Movies"
                            Call SearchMovie_items.Add(PRV_DB_Movies.RS_Data(TreeRow).Item("id"), Current_Category)
                        End If
                    End If
                Next
                Dim Curr_Progress As Double = 0
                'UPDATE DATABASE WITH ONLINE FILES
                For Each SearchMovie_Item As Collections.DictionaryEntry In SearchMovie_items
                    ' Counts items for the status text, for example "[3/12]". Hashtable
                    ' enumeration order is not the order the ids were added.
                    Curr_Progress = Curr_Progress + 1
                    Update_Status("Updating database... please wait... [" & Curr_Progress & "/" & SearchMovie_items.Count & "]")
                    ' A movie is re-added only when the download reports success and its XML file
                    ' exists. If the file has no movie node, XNode is Nothing and readXML receives
                    ' its "" default.
                    If Download_Movie(SearchMovie_Item.Key.ToString) = True Then
                        If File.Exists(DB_PATH_Movies & SearchMovie_Item.Key.ToString & ".xml") Then
                            XDoc = readXMLdocument(DB_PATH_Movies & SearchMovie_Item.Key.ToString & ".xml", "OpenSearchDescription/movies/movie")
                            If XDoc.Count > 0 Then
                                XNode = XDoc.Item(0)
                            Else
                                XNode = Nothing
                            End If
                            Dim My_Title As String = Module_XML.readXML(XNode, "name", "", False, "")
                            ' The category captured before the download is passed back in, so a
                            ' refresh keeps the user's category.
                            Current_Category = SearchMovie_Item.Value.ToString
                            Add_MovieToDB(SearchMovie_Item.Key.ToString, My_Title, Current_Category)
                        End If
                    End If
                Next
            End If

            'NO UPDATE
            Dim TreeCount As Integer = PRV_DB_Movies.RS_Data.Length - 1
            Dim Tree_Movie As String = ""
            Dim Tree_Title As String = ""
            Dim Tree_Category As String = ""
            Dim Tree_Watched As String = ""
            XDoc = Nothing
            XNode = Nothing

            For TreeRowMovie As Integer = 0 To TreeCount
                ' Skips the internal header row. In add mode, every row except the requested id is
                ' skipped as well.
                If (PRV_DB_Movies.RS_Data(TreeRowMovie).Item("id") <> "[INTERNAL_USE]") And ((my_AddMovieID = "") Or (my_AddMovieID = PRV_DB_Movies.RS_Data(TreeRowMovie).Item("id"))) Then
                    Dim SNode As Integer = -1
                    Tree_Movie = PRV_DB_Movies.RS_Data(TreeRowMovie).Item("id")
                    Tree_Title = PRV_DB_Movies.RS_Data(TreeRowMovie).Item("title")
                    Tree_Category = Read_DSItem(PRV_DB_Movies.RS_Data(TreeRowMovie).Item("category"))
                    Tree_Watched = Read_DSItem(PRV_DB_Movies.RS_Data(TreeRowMovie).Item("watched"))
                    If Tree_Category = "" Then Tree_Category = "Movies"

                    'ADD NODE
                    Dim NewNode As New TreeNode

                    'FIND IF CATEGORY IS ALREADY LOADED
                    SNode = -1
                    ' Finds the category's top-level node by comparing node names, which are set
                    ' to the category text.
                    For i = 0 To TreeView_TV.Nodes.Count - 1
                        If TreeView_TV.Nodes.Item(i).Name = Tree_Category Then
                            SNode = i
                            Exit For
                        End If
                    Next
                    'CATEGORY NOT FOUND, CREATE IT
                    If SNode = -1 Then
                        NewNode = New TreeNode
                        NewNode.Text = Tree_Category
                        NewNode.Name = Tree_Category
                        NewNode.Tag = ""
                        NewNode.ImageKey = "Category"
                        TreeView_TV.Nodes.Add(NewNode)

                        'RETRIEVE NEW NODE ID
                        For i = 0 To TreeView_TV.Nodes.Count - 1
                            If TreeView_TV.Nodes.Item(i).Name = Tree_Category Then
                                SNode = i
                                Exit For
                            End If
                        Next
                    End If

                    'LOAD MOVIE INFORMATIONS TO TREEVIEW
                    NewNode = New TreeNode
                    NewNode.Text = Tree_Title
                    NewNode.Name = Tree_Movie
                    NewNode.Tag = Tree_Movie
                    NewNode.ContextMenuStrip = CMS_Movie
                    ' Only "Y", in either case, shows the Watched icon. Any other value, including
                    ' empty, shows ToWatch.
                    If Tree_Watched.ToUpper = "Y" Then
                        NewNode.ImageKey = "Watched"
                        NewNode.SelectedImageKey = "Watched"
                    Else
                        NewNode.ImageKey = "ToWatch"
                        NewNode.SelectedImageKey = "ToWatch"
                    End If

                    TreeView_TV.Nodes(SNode).Nodes.Add(NewNode)
                End If

                ' Progress is row times 100 divided by TreeCount; for example, row 24 of a last
                ' index of 49 gives Floor(2400/49) = 48. With a single row TreeCount is 0, the
                ' division yields NaN, and the assignment throws; the empty Catch absorbs this.
                If my_AddMovieID = "" Then
                    Try
                        PBAR_Tree.Value = Math.Floor((TreeRowMovie * 100) / TreeCount)
                    Catch ex As Exception

                    End Try
                    ' Messages are pumped only during program loading or a forced update, so a
                    ' normal reload keeps the UI blocked until it finishes.
                    If (PRG_Loading = True) Or (my_ForceUpdate = True) Then System.Windows.Forms.Application.DoEvents()
                End If
            Next


            ' Sorting and expanding happen only on a full reload or when the tree started empty. A
            ' single add to a populated tree leaves the new node where it was appended.
            If (my_AddMovieID = "") Or (FRM_Loaded = True) Then
                PBAR_Tree.Value = 100
                System.Windows.Forms.Application.DoEvents()
                TreeView_TV.Sort()
                'FORCE EXPAND
                For i = 0 To TreeView_TV.Nodes.Count - 1
                    TreeView_TV.Nodes.Item(i).Expand()
                Next
            End If
            Me.Cursor = Cursors.Default
            PBAR_Tree.Visible = False
            Update_Status("")
            PRV_TreeRefreshing = False
        Catch ex As Exception
            PRV_TreeRefreshing = False
            PBAR_Tree.Visible = False
            Me.Cursor = Cursors.Default
            Update_Status("")
            Update_LOG("ERROR Refresh_MovieTree(): " & ex.Message)
            System.Windows.Forms.MessageBox.Show("ERROR: " & ex.Message, PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub Button_CNC_Serie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Resets the add-movie search panel. Items are removed one at a time from index 0 until the
    ''' list is empty.
    ''' </summary>
    Public Sub FRM_ClearAddMovie()
        TB_SearchMovie.Text = ""
        TB_SearchOverview.Text = ""
        Do Until ListView_SearchSeries.Items.Count = 0
            ListView_SearchSeries.Items(0).Remove()
        Loop
        PB_SearchBanner.Image = Nothing
    End Sub

    ''' <summary>
    ''' Returns the detail tabs to their no-movie state. The watched box and location controls are
    ''' disabled until a movie is loaded. The star ratings are reset to the empty-star image, and
    ''' every poster, fanart and image slot is emptied and hidden.
    ''' </summary>
    Public Sub FRM_ClearFields()
        TB_Movie_Title.ContextMenuStrip = Nothing
        TB_Movie_Title.Text = ""
        TB_Movie_Title.Tag = ""
        CK_Watched.Checked = False
        CK_Watched.Enabled = False
        CB_Movie_Location.Text = ""
        CB_Movie_Location.Enabled = False
        PB_Location.Image = PB_Location_C.Image
        PB_Location.Enabled = False
        TB_Movie_Tagline.Text = ""
        TB_Movie_Released.Text = ""
        TB_Movie_Writer.Text = ""
        TB_Movie_Director.Text = ""
        TB_Movie_Language.Text = ""
        TB_Movie_Country.Text = ""
        TB_Movie_Studio.Text = ""
        TB_Movie_Genre.Text = ""
        TB_Movie_PG.Text = ""
        TB_Movie_Overview.Text = ""
        TB_Movie_Runtime.Text = ""
        TB_Movie_Votes.Text = ""
        PB_Star_1.Image = PictureBox_Star0.Image
        PB_Star_2.Image = PictureBox_Star0.Image
        PB_Star_3.Image = PictureBox_Star0.Image
        PB_Star_4.Image = PictureBox_Star0.Image
        PB_Star_5.Image = PictureBox_Star0.Image
        PB_Star_6.Image = PictureBox_Star0.Image
        PB_Star_7.Image = PictureBox_Star0.Image
        PB_Star_8.Image = PictureBox_Star0.Image
        PB_Star_9.Image = PictureBox_Star0.Image
        PB_Star_10.Image = PictureBox_Star0.Image
        PB_Movie_Backdrop.Image = Nothing
        PB_Movie_Poster.Image = Nothing
        Do Until ListView_Cast.Items.Count = 0
            ListView_Cast.Items(0).Remove()
        Loop
        Do Until ListView_Filmography.Items.Count = 0
            ListView_Filmography.Items(0).Remove()
        Loop
        ' The actor picture's Tag is set to the actor image folder rather than to a file.
        PB_Cast_Actor.Image = PB_Blank_Actor.Image
        PB_Cast_Actor.Tag = DB_PATH_Images_Actor
        TB_Actor_Birthday.Text = ""
        TB_Actor_Birthplace.Text = ""
        WB_Biography.DocumentText = ""

        PB_Posters_1.Image = Nothing
        PB_Posters_2.Image = Nothing
        PB_Posters_3.Image = Nothing
        PB_Posters_4.Image = Nothing
        PB_Posters_5.Image = Nothing
        PB_Posters_6.Image = Nothing
        PB_Posters_1.Visible = False
        PB_Posters_2.Visible = False
        PB_Posters_3.Visible = False
        PB_Posters_4.Visible = False
        PB_Posters_5.Visible = False
        PB_Posters_6.Visible = False

        PB_Fanart_1.Image = Nothing
        PB_Fanart_2.Image = Nothing
        PB_Fanart_3.Image = Nothing
        PB_Fanart_4.Image = Nothing
        PB_Fanart_5.Image = Nothing
        PB_Fanart_6.Image = Nothing
        PB_Fanart_1.Visible = False
        PB_Fanart_2.Visible = False
        PB_Fanart_3.Visible = False
        PB_Fanart_4.Visible = False
        PB_Fanart_5.Visible = False
        PB_Fanart_6.Visible = False

        PB_Images_01.Image = Nothing
        PB_Images_02.Image = Nothing
        PB_Images_03.Image = Nothing
        PB_Images_04.Image = Nothing
        PB_Images_05.Image = Nothing
        PB_Images_06.Image = Nothing
        PB_Images_07.Image = Nothing
        PB_Images_08.Image = Nothing
        PB_Images_09.Image = Nothing
        PB_Images_10.Image = Nothing
        PB_Images_11.Image = Nothing
        PB_Images_12.Image = Nothing
        PB_Images_01.Visible = False
        PB_Images_02.Visible = False
        PB_Images_03.Visible = False
        PB_Images_04.Visible = False
        PB_Images_05.Visible = False
        PB_Images_06.Visible = False
        PB_Images_07.Visible = False
        PB_Images_08.Visible = False
        PB_Images_09.Visible = False
        PB_Images_10.Visible = False
        PB_Images_11.Visible = False
        PB_Images_12.Visible = False

        ' Focus moves through the poster to the About label, so no cleared input keeps focus.
        ' DoEvents then lets the cleared controls repaint.
        PB_Movie_Poster.Focus()
        Label_About.Focus()
        System.Windows.Forms.Application.DoEvents()
    End Sub

    '*****************************************************
    '* SAVE XML
    '*****************************************************
    Function DB_SaveXML(Optional ByVal my_OnlyInitialize As Boolean = False) As Boolean
        Dim myDBFileOut As System.IO.StreamWriter = Nothing
        Dim My_OldCursor As Cursor
        Dim My_DBFileTmp As String
        Try
            If PRV_DB_Saving = True Then
                Return False
            End If
            PRV_DB_Saving = True
            My_OldCursor = Me.Cursor
            ' Rows are written to a .tmp file and copied over the real file only after a complete
            ' write, so a failure mid-write leaves the previous database intact.
            My_DBFileTmp = PRV_DBFile_Movies & ".tmp"
            Me.Cursor = Cursors.WaitCursor
            If File.Exists(My_DBFileTmp) Then
                File.Delete(My_DBFileTmp)
            End If
            myDBFileOut = New System.IO.StreamWriter(My_DBFileTmp)

            ' A full save first removes the internal row from the record set, because the fixed
            ' header block below always writes one. Initialize mode writes only that header,
            ' producing an empty database.
            If my_OnlyInitialize = False Then
                PRV_DB_Movies.RS_Delete("id='[INTERNAL_USE]'")
            End If
            myDBFileOut.WriteLine("<xml>")
            myDBFileOut.WriteLine(vbTab & "<!-- DO NOT MODIFY THIS FILE! -->")
            myDBFileOut.WriteLine(vbTab & "<movies>")
            myDBFileOut.WriteLine(vbTab & vbTab & "<id>[INTERNAL_USE]</id>")
            myDBFileOut.WriteLine(vbTab & vbTab & "<title>[DO NOT MODIFY!]</title>")
            myDBFileOut.WriteLine(vbTab & vbTab & "<category>[DO NOT MODIFY!]</category>")
            myDBFileOut.WriteLine(vbTab & vbTab & "<location>[DO NOT MODIFY!]</location>")
            myDBFileOut.WriteLine(vbTab & vbTab & "<watched>[DO NOT MODIFY!]</watched>")
            myDBFileOut.WriteLine(vbTab & "</movies>")

            If Not my_OnlyInitialize Then
                'PROGRESS BAR
                PBAR_Tree.Visible = True
                Dim My_Items As Integer = PRV_DB_Movies.RS_Data.Length
                For DataRow As Integer = 0 To PRV_DB_Movies.RS_Data.Length - 1
                    myDBFileOut.WriteLine(vbTab & "<movies>")
                    myDBFileOut.WriteLine(vbTab & vbTab & "<id>" & Parse_DBDataOUT(PRV_DB_Movies.RS_Data(DataRow).Item("id")) & "</id>")
                    myDBFileOut.WriteLine(vbTab & vbTab & "<title>" & Parse_DBDataOUT(PRV_DB_Movies.RS_Data(DataRow).Item("title")) & "</title>")
                    myDBFileOut.WriteLine(vbTab & vbTab & "<category>" & Parse_DBDataOUT(PRV_DB_Movies.RS_Data(DataRow).Item("category")) & "</category>")
                    myDBFileOut.WriteLine(vbTab & vbTab & "<location>" & Parse_DBDataOUT(PRV_DB_Movies.RS_Data(DataRow).Item("location")) & "</location>")
                    ' The watched value is written as is, while the other fields pass through
                    ' Parse_DBDataOUT.
                    myDBFileOut.WriteLine(vbTab & vbTab & "<watched>" & PRV_DB_Movies.RS_Data(DataRow).Item("watched") & "</watched>")
                    myDBFileOut.WriteLine(vbTab & "</movies>")
                    Try
                        ' Progress is rows written times 100 over the row count; for example, row
                        ' index 9 of 40 gives Floor(1000/40) = 25. With no rows, the loop never
                        ' runs.
                        PBAR_Tree.Value = Math.Floor(((DataRow + 1) * 100) / My_Items)
                        System.Windows.Forms.Application.DoEvents()
                    Catch ex As Exception
                        PBAR_Tree.Value = 100
                    End Try
                Next
                PBAR_Tree.Visible = False
            End If
            myDBFileOut.WriteLine("</xml>")
            myDBFileOut.Close()
            ' Copy overwrites the database file. The .tmp file stays on disk and is deleted at the
            ' start of the next save.
            File.Copy(My_DBFileTmp, PRV_DBFile_Movies, True)
            PRV_DB_Saving = False
            ' Puts back the cursor captured before the save. The error path below sets the default
            ' cursor instead.
            Me.Cursor = My_OldCursor
            Return True
        Catch ex As Exception
            ' The writer is closed only on this path, and the database file is not touched,
            ' because the copy above has not run.
            System.Windows.Forms.MessageBox.Show("FATAL ERROR: cannote save DB. Please close and reopen " & PRG_Name & "." & vbNewLine & "Error description: " & ex.Message, PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' The .tmp file is released, so the next save can delete it.
            If myDBFileOut IsNot Nothing Then myDBFileOut.Close()
            PRV_DB_Saving = False
            Me.Cursor = Cursors.Default
            Return False
        End Try
    End Function
End Class
