' Keeps the categories file, the category and location lists and the movie and actor detail panes
' of the main form in step with the XML data. DB_Categories_SaveXML writes the categories file
' from CB_Category or from a fixed default list, and Refresh_Categories reads it back into both
' category combo boxes, skipping the placeholder record the writer always puts first.
' Refresh_Location merges fixed locations with those stored in the movies DB. Selecting a tree
' node loads the movie's cached XML, downloading it first when absent, into the info, rating,
' fanart, poster and cast panes; selecting a cast row does the same for the actor's XML. The movie
' pane searches PRV_DB_Movies without opening it, so it relies on that object already holding
' records loaded elsewhere, such as by Refresh_Location.
Imports System.IO
Imports System.Xml
Imports Free_MovieDB.Module_XML
Imports Free_MovieDB.Module_Functions
Imports Free_MovieDB.Module_MovieDB

Partial Public Class Form_MovieDB
   Inherits System.Windows.Forms.Form

#Region "Main DB"
   ''' <summary>
   ''' With my_OnlyInitialize False it first adds the typed category to CB_Category when the file on
   ''' disk lacks it, then rewrites the whole file from the combo's items; with True it ignores the
   ''' combo and writes a seed list of 15 genres. Both paths write the placeholder record first. The
   ''' only return shown is True; a write failure surfaces as an exception instead.
   ''' </summary>
   Public Function DB_Categories_SaveXML(Optional ByVal my_OnlyInitialize As Boolean = False) As Boolean
      If my_OnlyInitialize = False Then
         ' An empty combo text skips the duplicate check, but the file is still rewritten from the
         ' current items below.
         If CB_Category.Text <> "" Then
            PRV_DB_Categories = New Class_XMLDB(PRV_DBFile_Categories)
            PRV_DB_Categories.DB_Open("", "")
            ' The lookup runs against the categories saved on disk, not the combo's items; only
            ' when it finds nothing is the typed text added, and that item then reaches the file
            ' through the loop below.
            PRV_DB_Categories.RS_Search("category='" & CB_Category.Text & "'")
            If PRV_DB_Categories.RS_SearchResult.Length = 0 Then
               CB_Category.Items.Add(CB_Category.Text)
            End If
            ' The reader is dropped before the StreamWriter below opens the same file for
            ' overwriting.
            PRV_DB_Categories = Nothing
         End If
      End If

      ' This StreamWriter constructor overwrites the file, so afterwards it holds only what this
      ' method writes.
      Dim myFileOut As New IO.StreamWriter(PRV_DBFile_Categories)
      myFileOut.WriteLine("<xml>")
      myFileOut.WriteLine(vbTab & "<!-- DO NOT MODIFY THIS FILE! -->")
      myFileOut.WriteLine(vbTab & "<categories>")
      ' The placeholder record is written on every path, so the file always has at least one
      ' categories element; Refresh_Categories filters this exact text out.
      myFileOut.WriteLine(vbTab & vbTab & "<category>[INTERNAL_USE_DO_NOT_MODIFY]</category>")
      myFileOut.WriteLine(vbTab & "</categories>")

      If my_OnlyInitialize = False Then
         PRV_DB_Categories = New Class_XMLDB(PRV_DBFile_Categories)

         ' One categories element per combo item, in the combo's current order, which is
         ' alphabetical once Refresh_Categories has set Sorted.
         For mI0 As Integer = 0 To CB_Category.Items.Count - 1
            myFileOut.WriteLine(vbTab & "<categories>")
            myFileOut.WriteLine(vbTab & vbTab & "<category>" & Parse_DBDataOUT(CB_Category.Items.Item(mI0).ToString) & "</category>")
            myFileOut.WriteLine(vbTab & "</categories>")
         Next

      Else
         ' Seed list used when initializing: the combo box is not consulted, so any categories it
         ' holds are not written.
         myFileOut.WriteLine(vbTab & "<categories>")
         myFileOut.WriteLine(vbTab & vbTab & "<category>Action</category>")
         myFileOut.WriteLine(vbTab & "</categories>")
         myFileOut.WriteLine(vbTab & "<categories>")
         myFileOut.WriteLine(vbTab & vbTab & "<category>Adventure</category>")
         myFileOut.WriteLine(vbTab & "</categories>")
         myFileOut.WriteLine(vbTab & "<categories>")
         myFileOut.WriteLine(vbTab & vbTab & "<category>Animation</category>")
         myFileOut.WriteLine(vbTab & "</categories>")
         myFileOut.WriteLine(vbTab & "<categories>")
         myFileOut.WriteLine(vbTab & vbTab & "<category>Drama</category>")
         myFileOut.WriteLine(vbTab & "</categories>")
         myFileOut.WriteLine(vbTab & "<categories>")
         myFileOut.WriteLine(vbTab & vbTab & "<category>Comedy</category>")
         myFileOut.WriteLine(vbTab & "</categories>")
         myFileOut.WriteLine(vbTab & "<categories>")
         myFileOut.WriteLine(vbTab & vbTab & "<category>Family</category>")
         myFileOut.WriteLine(vbTab & "</categories>")
         myFileOut.WriteLine(vbTab & "<categories>")
         myFileOut.WriteLine(vbTab & vbTab & "<category>Science Fiction</category>")
         myFileOut.WriteLine(vbTab & "</categories>")
         myFileOut.WriteLine(vbTab & "<categories>")
         myFileOut.WriteLine(vbTab & vbTab & "<category>Fantasy</category>")
         myFileOut.WriteLine(vbTab & "</categories>")
         myFileOut.WriteLine(vbTab & "<categories>")
         myFileOut.WriteLine(vbTab & vbTab & "<category>Thriller</category>")
         myFileOut.WriteLine(vbTab & "</categories>")
         myFileOut.WriteLine(vbTab & "<categories>")
         myFileOut.WriteLine(vbTab & vbTab & "<category>Romance</category>")
         myFileOut.WriteLine(vbTab & "</categories>")
         myFileOut.WriteLine(vbTab & "<categories>")
         myFileOut.WriteLine(vbTab & vbTab & "<category>Crime</category>")
         myFileOut.WriteLine(vbTab & "</categories>")
         myFileOut.WriteLine(vbTab & "<categories>")
         myFileOut.WriteLine(vbTab & vbTab & "<category>Western</category>")
         myFileOut.WriteLine(vbTab & "</categories>")
         myFileOut.WriteLine(vbTab & "<categories>")
         myFileOut.WriteLine(vbTab & vbTab & "<category>Music</category>")
         myFileOut.WriteLine(vbTab & "</categories>")
         myFileOut.WriteLine(vbTab & "<categories>")
         myFileOut.WriteLine(vbTab & vbTab & "<category>Horror</category>")
         myFileOut.WriteLine(vbTab & "</categories>")
         myFileOut.WriteLine(vbTab & "<categories>")
         myFileOut.WriteLine(vbTab & vbTab & "<category>Mystery</category>")
         myFileOut.WriteLine(vbTab & "</categories>")
      End If

      myFileOut.WriteLine("</xml>")
      ' Closing flushes the buffered lines; without it the file could be left without its closing
      ' xml tag.
      myFileOut.Close()
      Return True
   End Function
   ''' <summary>
   ''' Rebuilds CB_Category and TSCB_Movie from the categories file. TSCB_Movie gets a prompt entry
   ''' at index 0, so its categories start at index 1, and selecting index 0 makes the prompt show.
   ''' </summary>
   Public Sub Refresh_Categories()
      ' add all categories to the list
      PRV_DB_Categories = New Class_XMLDB(PRV_DBFile_Categories)
      PRV_DB_Categories.DB_Open("categories", "")
      CB_Category.Items.Clear()
      TSCB_Movie.Items.Clear()
      TSCB_Movie.Items.Add("Change category:")

      For mI0 As Integer = 0 To PRV_DB_Categories.RS_Data.Length - 1
         ' Skips the placeholder record written by DB_Categories_SaveXML, so it never appears in
         ' either list.
         If PRV_DB_Categories.RS_Data(mI0).Item("category") <> "[INTERNAL_USE_DO_NOT_MODIFY]" Then
            CB_Category.Items.Add(PRV_DB_Categories.RS_Data(mI0).Item("category"))
            TSCB_Movie.Items.Add(PRV_DB_Categories.RS_Data(mI0).Item("category"))
         End If
      Next
      TSCB_Movie.SelectedIndex = 0
      PRV_DB_Categories = Nothing
      ' Setting Sorted after filling sorts the items already added and keeps later additions in
      ' order; TSCB_Movie stays in file order.
      CB_Category.Sorted = True

   End Sub
   ''' <summary>
   ''' Builds the location choices: a blank entry, four fixed locations, then each distinct
   ''' non-empty location found in the movies DB. myDico acts as a set of names already listed; its
   ''' string keys compare case-sensitively, so "library" from the DB is added next to the fixed
   ''' "Library".
   ''' </summary>
   Public Sub Refresh_Location()
      Dim myI0 As Integer
      Dim myCount As Integer
      Dim myDico As New Hashtable
      Dim myTest As String = ""

      CB_Movie_Location.Items.Clear()
      CB_Movie_Location.Items.Add("")
      CB_Movie_Location.Items.Add("DVD case")
      CB_Movie_Location.Items.Add("DVD wallet")
      CB_Movie_Location.Items.Add("Library")
      CB_Movie_Location.Items.Add("TV bench")

      myDico.Add("DVD case", "DVD case")
      myDico.Add("DVD wallet", "DVD wallet")
      myDico.Add("Library", "Library")
      myDico.Add("TV bench", "TV bench")

      ' Without a movies file the method ends here, keeping only the blank and fixed entries and
      ' leaving Sorted and the combo text unchanged.
      If File.Exists(PRV_DBFile_Movies) = False Then Exit Sub
      ' The second argument names the fields to load; a failed open shows DB_Error and leaves the
      ' list with only the fixed entries.
      If PRV_DB_Movies.DB_Open("", "id|season|category|location|watched") = False Then
         MessageBox.Show("Cannot open DB! Error:" & vbCrLf & vbCrLf & PRV_DB_Movies.DB_Error, PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Stop)
         Exit Sub
      End If

      For myI0 = 0 To PRV_DB_Movies.RS_Data.Length - 1
         ' Records whose id is the internal marker are skipped when collecting locations.
         If PRV_DB_Movies.RS_Data(myI0).Item("id") <> "[INTERNAL_USE]" Then
            ' The raw field goes through Read_DSItem before the empty and duplicate checks, so
            ' both compare the converted value.
            myTest = Read_DSItem(PRV_DB_Movies.RS_Data(myI0).Item("location"))
            If myTest <> "" And myDico.ContainsKey(myTest) = False Then
               myCount += 1
               myDico.Add(myTest, myTest)
               CB_Movie_Location.Items.Add(myTest)
            End If
         End If
      Next

      CB_Movie_Location.Text = ""
      ' Sorting puts the blank entry first, since the empty string orders before any text.
      CB_Movie_Location.Sorted = True

   End Sub
#End Region

#Region "Movie Db"
   ''' <summary>
   ''' Ignored while PRV_TreeRefreshing is set. myName keeps the previously shown movie ID from
   ''' TB_Movie_Title.Tag before FRM_ClearFields runs; only nodes with a parent load a movie, while
   ''' a root node just clears the fields. The movie ID is the first "\"-separated part of the node
   ''' Name, or of the node Tag when the fanart, posters or video tab is open.
   ''' </summary>
   Private Sub TreeView_TV_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView_TV.AfterSelect
      Dim myName As String
      Dim myNameArr() As String

      Try
         If PRV_TreeRefreshing = True Then Exit Sub

         If IsNothing(TreeView_TV.SelectedNode.Name) = False Then
            myName = CStr(TB_Movie_Title.Tag)
            FRM_ClearFields()

            ' Then continue with node selected!
            myNameArr = TreeView_TV.SelectedNode.Name.Split("\")

            If TreeView_TV.SelectedNode.Parent Is Nothing = False Then

               ' For image and video tabs the tab handler is run with the Tag temporarily holding
               ' this node's ID, then the Tag is cleared; it is set to the ID again once the info
               ' page is filled.
               If TabControl_Tv.SelectedTab Is TabPage_Fanart Or TabControl_Tv.SelectedTab Is TabPage_Posters Or TabControl_Tv.SelectedTab Is TabPage_Video Then
                  myNameArr = CType(e.Node.Tag.Split("\"), String())
                  TB_Movie_Title.Tag = myNameArr(0)
                  TabControl_Tv_SelectedIndexChanged(Nothing, Nothing)
                  TB_Movie_Title.Tag = ""
               End If

               Me.Cursor = Cursors.WaitCursor
               Dim myMovieID As String = myNameArr(0)
               Dim myMOVIE_BACKDROP_URL As String = ""
               Dim myMOVIE_BACKDROP_ID As String = ""
               Dim myMOVIE_POSTER_URL As String = ""
               Dim myMOVIE_POSTER_ID As String = ""

               ' The movie XML is cached as DB_PATH_Movies & id & ".xml"; a missing file triggers
               ' one download, and a failed download aborts with the cursor restored.
               If File.Exists(DB_PATH_Movies & myMovieID & ".xml") = False Then
                  If Download_Movie(myMovieID) = False Then
                     MessageBox.Show("Error, db " & myMovieID & ".xml not found!", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
                     Me.Cursor = Cursors.Default
                     Exit Sub
                  End If
               End If

               '/////////////////////////////////////////
               ' Build INFO page
               '/////////////////////////////////////////
               TSM_Info.Text = "TheMovieDB.org id: " & myMovieID
               TB_Movie_Title.ContextMenuStrip = CMS_Info


               ' INFO PANE
               CK_Watched.Checked = False
               CK_Watched.Enabled = True

               ' A Nothing result means the file could not be read at this path; the first
               ' matching movie node supplies every pane below.
               Dim myNodes As XmlNodeList = readXMLdocument(DB_PATH_Movies & myMovieID & ".xml", "OpenSearchDescription/movies/movie")

               If myNodes Is Nothing Then
                  MessageBox.Show("Error reading " & DB_PATH_Movies & myMovieID & ".xml - wrong xml format?", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
                  Me.Cursor = Cursors.Default
                  Exit Sub
               End If

               Dim myNode As XmlNode = myNodes.Item(0)

               TB_Movie_Title.Text = readXML(myNode, "name", "", False, "")
               TB_Movie_Title.Tag = myMovieID
               TB_Movie_Released.Text = readXML(myNode, "released", "", False, "")
               TB_Movie_Runtime.Text = readXML(myNode, "runtime", "", False, "") & " m."
               TB_Movie_Tagline.Text = readXML(myNode, "tagline", "", False, "")
               TB_Movie_Tagline.Tag = readXML(myNode, "trailer", "", False, "")
               TB_Movie_Director.Text = readXML(myNode, "cast/person[@job='Director']", "name", False, ", ")
               TB_Movie_Writer.Text = readXML(myNode, "cast/person[@department='Writing']", "name", False, ", ")
               TB_Movie_Language.Text = readXML(myNode, "languages_spoken/language_spoken", "name", False, ", ")
               TB_Movie_Country.Text = readXML(myNode, "countries/country", "name", False, ", ")
               TB_Movie_Genre.Text = readXML(myNode, "categories/category", "name", False, ", ")
               TB_Movie_PG.Text = readXML(myNode, "certification", "", False, ",")
               TB_Movie_Studio.Text = readXML(myNode, "studios/studio", "name", False, vbCrLf)
               TB_Movie_Overview.Text = readXML(myNode, "overview", "", False, "")

               ' Watched state and location only come from the user's DB when the movie has a
               ' record there; otherwise CK_Watched stays enabled and unchecked and the location
               ' controls are left as FRM_ClearFields set them.
               If PRV_DB_Movies.RS_Search("id='" & myMovieID & "'") = True Then
                  Dim myWatch As String = Read_DSItem(PRV_DB_Movies.RS_SearchResult(0).Item("watched"))
                  Dim myLocation As String = Read_DSItem(PRV_DB_Movies.RS_SearchResult(0).Item("location"))
                  If myWatch.ToUpper = "Y" Then CK_Watched.Checked = True

                  CB_Movie_Location.Enabled = True
                  CB_Movie_Location.Text = myLocation
                  PB_Location.Enabled = True
                  PB_Location.Image = PB_Location_C.Image

               End If

               ' Reselecting the movie already shown, or selecting any movie while the add-series
               ' tab is open, switches to the series tab; otherwise the current tab's handler is
               ' run to refresh its contents.
               If myName = myMovieID Then
                  TabControl_Tv.SelectedTab = TabPage_Series
               Else
                  If TabControl_Tv.SelectedTab Is TabPage_AddSeries Then
                     TabControl_Tv.SelectedTab = TabPage_Series
                  Else
                     TabControl_Tv_SelectedIndexChanged(Nothing, Nothing)
                  End If
               End If
               Label_About.Focus()
               ' Lets the form repaint the info page before ratings, images and cast are loaded.
               Application.DoEvents()

               Dim myRATE As String = readXML(myNode, "rating", "", False, "")
               Dim myVotes As String = readXML(myNode, "votes", "", False, "")

               Dim myRateValue As Double = 0
               If myRATE <> "" Then
                  TB_Movie_Votes.Text = myRATE & "/10 (" & myVotes & " votes)"
                  ' The rating text becomes a number by dropping the dot or appending "0", then
                  ' dividing by 10: "6.8" becomes "68" and then 6.8, while "8" becomes "80" and
                  ' then 8.
                  If InStr(myRATE, ".") > 0 Then
                     myRATE = myRATE.Replace(".", "")
                  Else
                     myRATE &= "0"
                  End If
                  myRateValue = Convert.ToDouble(myRATE) / 10
                  ' Star n gets the Star2 image when the value exceeds n minus 0.5 (star 1 when
                  ' above 0) and Star1 when it reaches n, later lines overriding earlier ones; 6.8
                  ' gives stars 1 to 6 Star1 and star 7 Star2, and leaves stars 8 to 10 untouched
                  ' here.
                  If myRateValue > 0 Then PB_Star_1.Image = PictureBox_Star2.Image
                  If myRateValue >= 1 Then PB_Star_1.Image = PictureBox_Star1.Image
                  If myRateValue > 1.5 Then PB_Star_2.Image = PictureBox_Star2.Image
                  If myRateValue >= 2 Then PB_Star_2.Image = PictureBox_Star1.Image
                  If myRateValue > 2.5 Then PB_Star_3.Image = PictureBox_Star2.Image
                  If myRateValue >= 3 Then PB_Star_3.Image = PictureBox_Star1.Image
                  If myRateValue > 3.5 Then PB_Star_4.Image = PictureBox_Star2.Image
                  If myRateValue >= 4 Then PB_Star_4.Image = PictureBox_Star1.Image
                  If myRateValue > 4.5 Then PB_Star_5.Image = PictureBox_Star2.Image
                  If myRateValue >= 5 Then PB_Star_5.Image = PictureBox_Star1.Image
                  If myRateValue > 5.5 Then PB_Star_6.Image = PictureBox_Star2.Image
                  If myRateValue >= 6 Then PB_Star_6.Image = PictureBox_Star1.Image
                  If myRateValue > 6.5 Then PB_Star_7.Image = PictureBox_Star2.Image
                  If myRateValue >= 7 Then PB_Star_7.Image = PictureBox_Star1.Image
                  If myRateValue > 7.5 Then PB_Star_8.Image = PictureBox_Star2.Image
                  If myRateValue >= 8 Then PB_Star_8.Image = PictureBox_Star1.Image
                  If myRateValue > 8.5 Then PB_Star_9.Image = PictureBox_Star2.Image
                  If myRateValue >= 9 Then PB_Star_9.Image = PictureBox_Star1.Image
                  If myRateValue > 9.5 Then PB_Star_10.Image = PictureBox_Star2.Image
                  If myRateValue >= 10 Then PB_Star_10.Image = PictureBox_Star1.Image
               Else
                  TB_Movie_Votes.Text = "no votes present"
               End If

               '/////////////////////////////////////////
               ' Build FANART page
               '/////////////////////////////////////////
               Try
                  ' A failed read falls back to empty ID and URL, so showImage below still runs
                  ' for the backdrop.
                  myMOVIE_BACKDROP_URL = readXML(myNode, "images/image[@type='backdrop' and @size='original']", "url", True, "")
                  myMOVIE_BACKDROP_ID = readXML(myNode, "images/image[@type='backdrop' and @size='original']", "id", True, "")

               Catch ex2 As Exception
                  myMOVIE_BACKDROP_URL = ""
                  myMOVIE_BACKDROP_ID = ""
               End Try

               ' Backdrops are kept in a subfolder named after the movie ID.
               showImage(PB_Movie_Backdrop, DB_PATH_Images_Backdrop & myMovieID & "\", myMOVIE_BACKDROP_ID, myMOVIE_BACKDROP_URL,
                         PB_DWL_Screens, PB_NOT_Screens, False, PBAR_Screen, True)

               '/////////////////////////////////////////
               ' Build POSTER page
               '/////////////////////////////////////////
               Try
                  myMOVIE_POSTER_URL = readXML(myNode, "images/image[@type='poster' and @size='original']", "url", True, "")
                  myMOVIE_POSTER_ID = readXML(myNode, "images/image[@type='poster' and @size='original']", "id", True, "")
               Catch ex3 As Exception
                  myMOVIE_POSTER_URL = ""
                  myMOVIE_POSTER_ID = ""
               End Try

               showImage(PB_Movie_Poster, DB_PATH_Images_Poster & myMovieID & "\", myMOVIE_POSTER_ID, myMOVIE_POSTER_URL,
                         PB_DWL_Posters, PB_Movie_Poster, False, PBAR_Season, True)

               '/////////////////////////////////////////
               ' Build CAST page
               '/////////////////////////////////////////
               Dim myActor_Name As String = ""
               Dim myActor_ID As String = ""
               Dim myActor_Character As String = ""
               ' Only persons whose job is Actor are listed, and those without an id are skipped;
               ' each row's Name holds the actor ID that ListView_Cast_SelectedIndexChanged uses
               ' to find the actor file.
               Dim myNodeList As XmlNodeList = myNode.SelectNodes("cast/person[@job='Actor']")

               For Each oNode As XmlNode In myNodeList
                  myActor_Name = readXMLattribute(oNode, "name")
                  myActor_ID = readXMLattribute(oNode, "id")
                  myActor_Character = readXMLattribute(oNode, "character")
                  If myActor_ID <> "" Then
                     Try
                        Dim myListviewRow As New System.Windows.Forms.ListViewItem()
                        myListviewRow.Text = myActor_Name
                        myListviewRow.Name = myActor_ID
                        myListviewRow.SubItems.Add(myActor_Character)
                        ListView_Cast.Items.Add(myListviewRow)
                        Application.DoEvents()
                     Catch ex2 As Exception
                     End Try
                  End If
               Next

               Update_Status("")

               Me.Cursor = Cursors.Default
            End If
         End If
      Catch ex As Exception
         ' Any failure is logged and the cursor restored; panes already filled keep their
         ' contents.
         Update_LOG("ERROR [TreeView_TV_AfterSelect]: " & ex.Message)
         Me.Cursor = Cursors.Default
      End Try

   End Sub
   ''' <summary>
   ''' Shows the selected actor: the XML is cached as actor-&lt;id&gt;.xml under DB_PATH_Actors and
   ''' downloaded once when missing. It fills the photo, birthday, birthplace, biography and
   ''' filmography, and loads the image gallery only when the images tab is open. With no selected
   ''' row nothing changes.
   ''' </summary>
   Private Sub ListView_Cast_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView_Cast.SelectedIndexChanged

      Dim myID As String
      Dim myImage_ID As String
      Dim myImage_URL As String

      Try
         If ListView_Cast.SelectedItems.Count > 0 Then
            If IsNothing(ListView_Cast.SelectedItems(0).Name) = False Then
               myID = ListView_Cast.SelectedItems(0).Name

               If File.Exists(DB_PATH_Actors & "actor-" & myID & ".xml") = False Then
                  Update_Status("Downloading [" & ListView_Cast.SelectedItems(0).Text & "] data, please wait...")
                  Download_Actor(myID)
                  Update_Status("")
               End If

               ' Checked again after the download attempt, so a failed download ends the handler
               ' without a message.
               If File.Exists(DB_PATH_Actors & "actor-" & myID & ".xml") = False Then Exit Sub

               Dim myNodes As XmlNodeList = readXMLdocument(DB_PATH_Actors & "actor-" & myID & ".xml", "OpenSearchDescription/people/person")

               If myNodes Is Nothing Then
                  MessageBox.Show("Error reading " & DB_PATH_Actors & "actor-" & myID & ".xml - wrong xml format?", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
                  Exit Sub
               End If
               myImage_ID = ""
               myImage_URL = ""
               Dim myNode As XmlNode = myNodes.Item(0)
               myImage_URL = readXML(myNode, "images/image[@type='profile' and @size='original']", "url", True, "")
               myImage_ID = readXML(myNode, "images/image[@type='profile' and @size='original']", "id", True, "")

               showImage(PB_Cast_Actor, DB_PATH_Images_Actor & myID, myImage_ID, myImage_URL,
                         PB_DWL_Posters, PB_Blank_Actor, False, PBAR_Cast, False)

               TB_Actor_Birthday.Text = readXML(myNode, "birthday", "", False, "")
               TB_Actor_Birthplace.Text = readXML(myNode, "birthplace", "", False, "")
               ' The biography is HTML-encoded so the WebBrowser shows its text literally instead
               ' of parsing it as markup.
               WB_Biography.DocumentText = "<body style='margin: 0px 0px 0px 0px;'><div style='border: 1px solid #000000;'>" & System.Net.WebUtility.HtmlEncode(readXML(myNode, "biography", "", False, "")) & "</div></body>"

               ' Removes rows from the front until the list is empty, so the filmography holds
               ' only the current actor's movies.
               Do While ListView_Filmography.Items.Count <> 0
                  ListView_Filmography.Items(0).Remove()
               Loop


               '//////////////////////////////////////////////////////////////
               Dim myNodeList As XmlNodeList = myNode.SelectNodes("filmography/movie")

               Dim myMovieDate As String = ""
               Dim myMovieName As String = ""
               Dim myMovieChar As String = ""
               Dim myMovieJob As String = ""

               If IsNothing(myNodeList) = False Then
                  ' One row per filmography entry with columns release, name, character and job;
                  ' an entry that throws is skipped and the rest are still added.
                  For Each oNode As XmlNode In myNodeList
                     Try
                        myMovieDate = readXMLattribute(oNode, "release")
                        myMovieName = readXMLattribute(oNode, "name")
                        myMovieChar = readXMLattribute(oNode, "character")
                        myMovieJob = readXMLattribute(oNode, "job")

                        Dim myListviewRow As New System.Windows.Forms.ListViewItem()
                        myListviewRow.Text = myMovieDate
                        myListviewRow.SubItems.Add(myMovieName)
                        myListviewRow.SubItems.Add(myMovieChar)
                        myListviewRow.SubItems.Add(myMovieJob)
                        ListView_Filmography.Items.Add(myListviewRow)
                        Application.DoEvents()
                     Catch ex2 As Exception
                     End Try
                  Next
               End If

               If TabControl_Cast.SelectedTab Is TabPage_Images And myID <> "" Then
                  Show_ActorImages(myID)
               End If
            Else
               ' A row without a Name shows the blank actor image, and the Tag is reset to the
               ' base actor image folder.
               PB_Cast_Actor.Image = PB_Blank_Actor.Image
               PB_Cast_Actor.Tag = DB_PATH_Images_Actor
            End If


         End If

      Catch ex As Exception
         Update_LOG("ERROR: [ListView_Cast_SelectedIndexChanged] [" & ex.Message & "]")
      End Try

   End Sub
   ''' <summary>
   ''' An empty filter text does nothing; otherwise the filter type and text are stored in
   ''' FILTER_Type and FILTER_Text and the movie tree is rebuilt through Refresh_MovieTree.
   ''' </summary>
   Private Sub PB_Filter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_Filter.Click
      If TB_Filter.Text = "" Then Exit Sub
      FILTER_Type = TB_Filter_Type.Text
      FILTER_Text = TB_Filter.Text
      Refresh_MovieTree("", False)
   End Sub
#End Region

End Class
