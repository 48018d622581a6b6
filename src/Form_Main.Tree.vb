' Builds and refreshes the main form's category tree of movies from the XML series DB and manages
' the form's title, plain background, database backups and field clearing. Refresh_MovieTree opens
' PRV_DB_Movies and can optionally re-download each movie and re-add it to the DB. It then groups
' records under one top-level node per category and restores saved expansion state from
' TreeState.xml. While it runs, PRV_TreeRefreshing is True, and it is reset on both the normal and
' the error path. set_FormTitle counts distinct ids from the same PRV_DB_Movies records, so the DB
' has to be opened before the title shows a real count.
Option Strict Off
Option Explicit On

Imports System.IO

Imports System.Xml

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form


#Region "Variables Declaration"

  ''' <summary>
  ''' Shared by set_FormTitle and Refresh_MovieTree; its RS_Data records are indexed by field name
  ''' such as "id", "category" or "watched".
  ''' </summary>
  Private PRV_DB_Movies As Class_XMLDB                    ' Holds movies DB (it's a Class not file PATH)
#End Region

#Region "Internet Donate + Version"

  ''' <summary>
  ''' This only hides the logo; when PRG_Donate is not True, the logo's visibility is left as it is.
  ''' </summary>
  Sub Donate_Set()
    ' A registered copy no longer shows the DONATE logo.
    If PRG_Donate = True Then PB_Donate.Visible = False
  End Sub

  Sub set_FormTitle()

    Dim MovieList As Hashtable
    Dim i As Int32

    Try

      i = 0

      MovieList = New Hashtable

      ' Set Window Title
      Me.Text = PRG_Name
      If Config_Read("showAssemblyVersion", "") = "Y" Then Me.Text = Me.Text + " " + Application.ProductVersion

      ' Count movies
      For i = 0 To PRV_DB_Movies.RS_Data.Length - 1

        ' Read every record and insert Movie code (id) into MovieList hashtable
        If PRV_DB_Movies.RS_Data(i)("id") <> "[INTERNAL_USE]" Then
          ' The hashtable keeps each id once, so three records that share two ids give "2 movies"
          ' in the title.
          If MovieList.ContainsKey(PRV_DB_Movies.RS_Data(i)("id")) = False Then MovieList.Add(PRV_DB_Movies.RS_Data(i)("id"), PRV_DB_Movies.RS_Data(i)("id"))
        End If

      Next

      ' Set Window Title with informations about movies and DB size
      Me.Text += " (" & MovieList.Count & " movies / DB size [<calculating> MB])"
      ' The title with the placeholder text is painted first, and the placeholder is then replaced
      ' by the calculate_DBSize result.
      Application.DoEvents()
      Me.Text = Me.Text.Replace("<calculating>", calculate_DBSize)

    Catch ex As Exception
      Update_LOG("ERROR [set_FormTitle] [" & ex.Message & "]", False)
      ' Any failure, including PRV_DB_Movies not yet loaded, leaves the title as just the program
      ' name.
      Me.Text = PRG_Name
    End Try
  End Sub

#End Region

#Region "Standard"
  Sub setSkinBG()

    ' This turns skinning off, removes the background images of the six tab pages and the form,
    ' and applies flat colours in their place.
    PRG_UseSkin = False

    ' Tab pages background image
    TabPage_AddSeries.BackgroundImage = Nothing
    TabPage_Series.BackgroundImage = Nothing
    TabPage_Cast.BackgroundImage = Nothing
    TabPage_Posters.BackgroundImage = Nothing
    TabPage_Fanart.BackgroundImage = Nothing
    TabPage_Video.BackgroundImage = Nothing

    ' Tab pages back color
    TabPage_AddSeries.BackColor = Color.WhiteSmoke
    TabPage_Series.BackColor = Color.WhiteSmoke
    TabPage_Cast.BackColor = Color.WhiteSmoke
    TabPage_Posters.BackColor = Color.WhiteSmoke
    TabPage_Fanart.BackColor = Color.WhiteSmoke
    TabPage_Video.BackColor = Color.WhiteSmoke

    ' Main Form
    Me.BackgroundImage = Nothing
    Me.BackColor = Color.Lavender

  End Sub
#End Region


#Region "Backup Database"

  Private Sub Backup_Database()

    Dim FileName As String
    Dim DateString As String

    Try

      '    Show progress and current action
      Update_Status("Backup database in progress... please wait...", False)

      ' Delete older backup files, keep the latest ones
      Try

        Dim files() As String

        files = Directory.GetFiles(DAT_Path & "BackupDB\")

        ' Files are deleted until fewer than 25 remain, so the new zip brings the folder to at
        ' most 25. For example, with 27 files present, three deletions leave 24 and the new backup
        ' makes 25.
        While files.Length >= 25

          File.Delete(files(0))

          files = Directory.GetFiles(DAT_Path & "BackupDB\")
          Application.DoEvents()

        End While

      Catch ex As Exception
        ' A failure while pruning old files is logged but does not stop the new backup.
        Update_LOG("ERROR [Backup_Database.FileDelete] [" & ex.Message & "]", False)
      End Try

      ' Each part is zero-padded with Right("0" & n, 2): month 7 gives "07", while 12 gives "012"
      ' and then "12". The result is in the form yyyyMMdd_HHmmss.
      DateString = Now.Year & Strings.Right("0" & Now.Month, 2) & Strings.Right("0" & Now.Day, 2) & "_" & Strings.Right("0" & Now.Hour, 2) & Strings.Right("0" & Now.Minute, 2) & Strings.Right("0" & Now.Second, 2)
      FileName = DAT_Path & "BackupDB\dbMovies_BK_" & DateString & ".zip"

      ' This zips every .xml file under DB_PATH into the timestamped file in the BackupDB folder.
      CreateZIP(FileName, DB_PATH, "*.xml", "")

      '    Show progress and current action
      Update_Status("", False)

    Catch ex As Exception
      Update_LOG("ERROR [Backup_Database] [" & ex.Message & "]", False)
    End Try


  End Sub

#End Region

#Region "Tree View"

  ''' <summary>
  ''' Rebuilds the category tree from the series DB. An empty my_AddMovieID clears and reloads the
  ''' whole tree and restores expansion. A non-empty id only appends that movie's records to the
  ''' existing tree. my_ForceUpdate first re-downloads details for every catalogued movie.
  ''' </summary>
  Private Sub Refresh_MovieTree(Optional ByVal my_AddMovieID As String = "", Optional ByVal my_ForceUpdate As Boolean = False)

    Dim i As Integer

    Dim Find_Category As Integer
    Dim Find_Movie As Integer
    Dim Find_Node As Integer

    Dim Category As String

    Dim Movie_ID As String
    Dim Movie_Title As String

    Dim watched As String

    Dim ExpandAll As Boolean

    Dim Movie_Node As TreeNode
    Dim Movie_XMLdata As XmlNodeList

    Dim Movie_Node_0 As XmlNode

    Dim Curr_Progress As Double

    ' Maps each movie id to its category, so each id is downloaded only once even when several
    ' records share it.
    Dim foundTemp As Hashtable
    Dim Search_Category As String

    Dim foundEnum As DictionaryEntry

    Dim Movie_Title_Search As String

    ' Open movies DB (if not exists exit from function)

    If IO.File.Exists(PRV_DBFile_Movies) = False Then
      ' Without the movies DB file, the tree, status and cursor are left exactly as they were.
      Exit Sub
    End If

    ' On failure the error is logged and shown, and the tree is not cleared.
    If PRV_DB_Movies.DB_Open("", "id|title|category|location|watched") = False Then

      Update_LOG("ERROR [Refresh_MovieTree.DB_Open] [" & PRV_DB_Movies.DB_Error & "]", False)
      MessageBox.Show("ERROR: cannot open DB:" & vbCrLf & vbCrLf & PRV_DB_Movies.DB_Error, PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Error)

    Else


      ' ======================================
      '  Loading / updating database
      ' ======================================


      Try

        '  Enable Flag PRV_TreeRefreshing
        '  Avoid problems with UI and TreeNodeClick if BackgroundWork is Still running
        PRV_TreeRefreshing = True
        ' PRV_TreeRefreshing is cleared again at the end of the Try block and in its Catch, so
        ' both paths release it.
        Me.Cursor = Cursors.WaitCursor

        PBAR_Tree.Visible = True
        PBAR_Tree.Value = 0

        If my_ForceUpdate = True Then
          Update_Status("Updating database... please wait...", False)
        Else
          '    Show progress and current action
          Update_Status("Loading database... please wait...", False)
        End If

        ' Initialize some variables
        Movie_XMLdata = Nothing
        Movie_Node_0 = Nothing
        ExpandAll = False

        ' Only a full reload clears the tree; a single add keeps the existing nodes and appends to
        ' them.
        If my_AddMovieID = "" Then TreeView_TV.Nodes.Clear()

        '    ' ============================================
        '    ' Update Movie Data from TheMovieDB.org (XML)
        '    ' ============================================

        If my_ForceUpdate = True Then

          ' Initialize variable
          foundTemp = New Hashtable()
          Search_Category = ""

          ' Loop Files found
          For i = 0 To PRV_DB_Movies.RS_Data.Length - 1

            ' Inside this block my_ForceUpdate is always True, so the first test selects every
            ' record that is not internal, and the id test can only add nothing new.
            If (PRV_DB_Movies.RS_Data(i)("id") <> "[INTERNAL_USE]" And my_ForceUpdate = True) Or (PRV_DB_Movies.RS_Data(i)("id") = my_AddMovieID) Then

              ' Read every record and insert Movie code (id) into foundTemp hashtable
              If foundTemp.ContainsKey(PRV_DB_Movies.RS_Data(i)("id")) = False Then

                Search_Category = Read_DSItem(PRV_DB_Movies.RS_Data(i)("category"))
                ' An empty category falls back to "Movies", the same default the tree uses below,
                ' so re-added records stay in the same group.
                If Search_Category = "" Then Search_Category = "Movies"

                foundTemp.Add(PRV_DB_Movies.RS_Data(i)("id"), Search_Category)

              End If

            End If

          Next

          Curr_Progress = 0
          ' Hashtable enumeration order is not the record order; Curr_Progress only numbers the
          ' status text, as in "[3/40]".
          For Each foundEnum In foundTemp

            Curr_Progress = Curr_Progress + 1
            Update_Status("Updating database... please wait... [" & Curr_Progress & "/" & foundTemp.Count & "]", False)

            ' A record is rewritten through Add_MovieToDB only when the download reports success
            ' and the movie's XML file exists. The title comes from the XML "name" element, and
            ' the category is the one remembered in foundTemp.
            If Download_Movie(foundEnum.Key.ToString, False) = True Then

              If IO.File.Exists(DB_PATH_Movies & foundEnum.Key.ToString & ".xml") = True Then

                Movie_XMLdata = readXMLdocument(DB_PATH_Movies & foundEnum.Key.ToString & ".xml", "OpenSearchDescription/movies/movie")
                ' When the XML has no movie node, Nothing is passed to readXML with an empty
                ' default.
                If Movie_XMLdata.Count > 0 Then
                  Movie_Node_0 = Movie_XMLdata.Item(0)
                Else
                  Movie_Node_0 = Nothing
                End If
                Movie_Title_Search = Module_XML.readXML(Movie_Node_0, "name", "", False, "")
                Search_Category = foundEnum.Value.ToString

                Add_MovieToDB(foundEnum.Key.ToString, Movie_Title_Search, Search_Category)

              End If

            End If

          Next


        End If
        '    ' ============================================

        ' Update TreeView

        Find_Movie = PRV_DB_Movies.RS_Data.Length - 1

        Movie_ID = ""
        Movie_Title = ""
        Category = ""
        watched = ""

        ' Initialize variables
        Movie_XMLdata = Nothing
        Movie_Node_0 = Nothing

        ' Loop Files found
        For i = 0 To Find_Movie

          ' For a single add, only records whose id matches my_AddMovieID get a node. Every
          ' record with that id adds its own node.
          If (PRV_DB_Movies.RS_Data(i)("id") <> "[INTERNAL_USE]") And (my_AddMovieID = "" Or my_AddMovieID = PRV_DB_Movies.RS_Data(i)("id")) Then

            ' Top-level nodes are categories keyed by Name; Find_Category is the index of this
            ' record's category node, or -1 until one is found or created.
            Find_Category = -1

            Movie_ID = PRV_DB_Movies.RS_Data(i)("id")
            Movie_Title = PRV_DB_Movies.RS_Data(i)("title")
            Category = Read_DSItem(PRV_DB_Movies.RS_Data(i)("category"))
            watched = Read_DSItem(PRV_DB_Movies.RS_Data(i)("watched"))

            If Category = "" Then Category = "Movies"

            Movie_Node = New TreeNode

            ' Find if Category exists in the tree view

            Find_Category = -1

            ' This is a linear scan of the top-level nodes only, matching the node Name against
            ' the category text exactly.
            For Find_Node = 0 To TreeView_TV.Nodes.Count - 1

              If TreeView_TV.Nodes(Find_Node).Name = Category Then
                Find_Category = Find_Node
                Exit For
              End If

            Next

            If Find_Category = -1 Then

              ' ADD NEW CATEGORY
              Movie_Node = New TreeNode
              Movie_Node.Text = Category
              Movie_Node.Name = Category
              Movie_Node.Tag = ""
              Movie_Node.ImageKey = "Category"

              TreeView_TV.Nodes.Add(Movie_Node)

              ' The scan runs again after adding, to get the index of the category node just
              ' created.
              For Find_Node = 0 To TreeView_TV.Nodes.Count - 1
                If TreeView_TV.Nodes(Find_Node).Name = Category Then
                  Find_Category = Find_Node
                  Exit For
                End If
              Next


            End If


            ' ADD NEW MOVIE
            Movie_Node = New TreeNode

            Movie_Node.Text = Movie_Title
            ' Name and Tag both hold the movie id, which later lookups read; duplicate ids produce
            ' separate nodes that share the same Name.
            Movie_Node.Name = Movie_ID
            Movie_Node.Tag = Movie_ID
            Movie_Node.ContextMenuStrip = CMS_Movie

            ' "y" or "Y" shows the Watched icon; any other value, including an empty one, shows
            ' ToWatch.
            If watched.ToUpper = "Y" Then
              Movie_Node.ImageKey = "Watched"
              Movie_Node.SelectedImageKey = "Watched"
            Else
              Movie_Node.ImageKey = "ToWatch"
              Movie_Node.SelectedImageKey = "ToWatch"
            End If

            TreeView_TV.Nodes(Find_Category).Nodes.Add(Movie_Node)

          End If


          ' Progress is reported only during a full reload. UI events are pumped only while the
          ' program is loading or a forced update is running.
          If my_AddMovieID = "" Then

            '    Set Progress Bar (if not SingleUpdate)
            Try
              ' For example, i = 50 with Find_Movie = 200 gives Floor(5000 / 200) = 25. A value
              ' that cannot be assigned, such as when Find_Movie is 0, is dropped by the empty
              ' Catch.
              PBAR_Tree.Value = Math.Floor((i * 100) / Find_Movie)
            Catch ex As Exception
            End Try
            If PRG_Loading = True Or my_ForceUpdate = True Then Application.DoEvents()

          End If

        Next

        ' ============================================
        ' Restore Tree State
        ' ============================================
        If my_AddMovieID = "" And TreeView_TV.Nodes.Count > 0 Then

          ' The state is restored only after a full reload that produced at least one category;
          ' single adds keep whatever expansion the tree already has.
          PBAR_Tree.Value = 100

          Application.DoEvents()

          ' Expansion state is matched by category name, not by position, so sorting first does
          ' not affect which nodes are expanded.
          TreeView_TV.Sort()

          Try

            Dim DF_Settings As String
            DF_Settings = DB_PATH & "TreeState.xml"

            ' Without a saved state file, every category is expanded.
            If IO.File.Exists(DF_Settings) = False Then
              ExpandAll = True
            Else

              Dim Load_TreeState As Class_XMLDB
              Load_TreeState = New Class_XMLDB(DF_Settings)

              ' This reads the "category" records of TreeState.xml, each of which carries a name
              ' and an expanded flag.
              Load_TreeState.DB_Open("category", "")

              For Find_Category = 0 To TreeView_TV.Nodes.Count - 1

                Load_TreeState.RS_Search("name='" & TreeView_TV.Nodes(Find_Category).Name & "'")

                If Load_TreeState.RS_SearchResult.Length > 0 Then
                  ' Only "1" expands a category; a category with any other value, or with no saved
                  ' record, stays collapsed.
                  If Load_TreeState.RS_SearchResult(0)("expanded") = "1" Then
                    TreeView_TV.Nodes(Find_Category).Expand()
                  End If
                End If

              Next


            End If

            ' Scrolls the tree so that its first category is in view.
            If TreeView_TV.Nodes.Count > 0 Then TreeView_TV.Nodes(0).EnsureVisible()

          Catch ex As Exception
            Update_LOG("ERROR [LoadTreeState] [" & ex.Message & "]", False)
            ' If the saved state cannot be read, all categories are expanded instead.
            ExpandAll = True
          End Try

        End If

        '    ' ============================================

        If ExpandAll = True Then

          ' ExpandAll can only become True in the full-reload branch above.
          For Find_Node = 0 To TreeView_TV.Nodes.Count - 1
            TreeView_TV.Nodes(Find_Node).Expand()
          Next

        End If

        ' Update Status message
        Me.Cursor = Cursors.Default
        PBAR_Tree.Visible = False


        Update_Status("", False)

        PRV_TreeRefreshing = False
        ' End Database reading


      Catch ex As Exception
        ' The error path restores the flag, the progress bar and the cursor, but leaves the status
        ' text as it was.
        PRV_TreeRefreshing = False
        PBAR_Tree.Visible = False
        Me.Cursor = Cursors.Default
        Update_LOG("ERROR [Refresh_MovieTree] [" & ex.Message & "]", True)
      End Try

    End If

  End Sub

#End Region


#Region "Functions"
  Sub FRM_ClearAddMovie()

    ' Clear SEARCH Tab Page
    TB_SearchMovie.Text = ""
    TB_SearchOverview.Text = ""
    ' Items are removed one by one from the front until the list is empty.
    While ListView_SearchMovie.Items.Count <> 0
      ListView_SearchMovie.Items(0).Remove()
    End While
    PB_SearchBanner.Image = Nothing

  End Sub

  Sub FRM_ClearFields()

    ' Clears the title box's context menu, text and Tag, so no movie stays selected for edits.
    TB_Movie_Title.ContextMenuStrip = Nothing
    TB_Movie_Title.Text = ""
    TB_Movie_Title.Tag = ""

    CK_Watched.Checked = False
    ' The watched and location controls are disabled until a movie is loaded again.
    CK_Watched.Enabled = False

    CB_Movie_Location.Text = ""
    CB_Movie_Location.Enabled = False
    PB_Location.Image = PB_Location_C.Image
    PB_Location.Enabled = False

    ' Clear Movie Data
    TB_Movie_Tagline.Text = ""
    TB_Movie_Released.Text = ""
    Label_Budget.Text = ""
    Label_Revenue.Text = ""
    TB_Movie_Writer.Text = ""
    TB_Movie_Director.Text = ""
    TB_Movie_Language.Text = ""
    TB_Movie_Country.Text = ""
    TB_Movie_Studio.Text = ""
    TB_Movie_Genre.Text = ""
    TB_Movie_PG.Text = ""
    TB_Movie_Overview.Text = ""

    TB_Movie_Runtime.Text = ""

    ' Rating
    TB_Movie_Votes.Text = ""
    ' All ten rating stars show the PictureBox_Star0 image, which means zero rating.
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

    ' Backdrop
    PB_Movie_Backdrop.Image = Nothing

    ' Image Posters
    PB_Movie_Poster.Image = Nothing

    ' Remove all items from view
    While ListView_Cast.Items.Count <> 0
      ListView_Cast.Items(0).Remove()
    End While

    While ListView_Filmography.Items.Count <> 0
      ListView_Filmography.Items(0).Remove()
    End While

    ' Image Cast image
    PB_Cast_Actor.Image = PB_Blank_Actor.Image
    ' The actor picture's Tag is reset to the base actor image path and no longer refers to a
    ' specific actor's file.
    PB_Cast_Actor.Tag = Module_MovieDB.DB_PATH_Images_Actor
    TB_Actor_Birthday.Text = ""
    TB_Actor_Birthplace.Text = ""
    WB_Biography.DocumentText = ""

    ' Image Posters
    PB_Posters_1.Image = Nothing
    PB_Posters_2.Image = Nothing
    PB_Posters_3.Image = Nothing
    PB_Posters_4.Image = Nothing
    PB_Posters_5.Image = Nothing
    PB_Posters_6.Image = Nothing

    ' Poster, fanart and image slots are hidden as well as emptied, so empty frames are not
    ' displayed.
    PB_Posters_1.Visible = False
    PB_Posters_2.Visible = False
    PB_Posters_3.Visible = False
    PB_Posters_4.Visible = False
    PB_Posters_5.Visible = False
    PB_Posters_6.Visible = False

    ' Image Backgrounds (Fanart)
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

    ' Images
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

    ' Focus ends on Label_About, so none of the cleared input controls keeps it.
    PB_Movie_Poster.Focus()
    Label_About.Focus()
    Application.DoEvents()


  End Sub

#End Region


End Class
