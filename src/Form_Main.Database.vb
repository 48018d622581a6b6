' Writes the movie and category collections out as hand-built XML text files, and reloads the
' category and location drop-down lists from those files. DB_SaveXML streams every record of
' PRV_DB_Movies into a side file and copies it over the movie file only once the whole document
' has been written. DB_Categories_SaveXML rewrites the category file from CB_Category's items, or
' from a fixed starter list when only initializing. Refresh_Categories and Refresh_Location read
' the files back through Class_XMLDB to fill the combo boxes. Each file opens with a placeholder
' record that these readers skip by its marker value.
Imports System.IO

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Short-lived handle to the category file: Refresh_Categories and the lookup in
    ''' DB_Categories_SaveXML create a fresh one and set it back to Nothing when done.
    ''' </summary>
    Private PRV_DB_Categories As Class_XMLDB

#Region " DB routines "
    ''' <summary>
    ''' Returns False without writing when a save is already under way. With my_OnlyInitialize True
    ''' it writes only the placeholder record and leaves PRV_DB_Movies untouched, producing a movie
    ''' file with no real entries.
    ''' </summary>
    Public Function DB_SaveXML(Optional ByVal my_OnlyInitialize As Boolean = False) As Boolean
        Dim my_SW As StreamWriter = Nothing
        Try
            ' The loop below calls Application.DoEvents, so UI events can fire another save
            ' mid-write; this flag turns that nested call away.
            If PRV_DB_Saving = True Then Return False
            PRV_DB_Saving = True
            Dim my_OldCursor As Cursor = MyBase.Cursor
            ' All writing goes to this side file, and the movie file is replaced only at the end,
            ' so an exception while writing leaves the previous movie file as it was.
            Dim my_TMP_File As String = PRV_DBFile_Movies & ".tmp"
            MyBase.Cursor = Cursors.WaitCursor
            If File.Exists(my_TMP_File) = True Then File.Delete(my_TMP_File)

            Dim my_i As Integer
            Dim my_Total As Integer
            my_SW = New StreamWriter(my_TMP_File)
            ' The placeholder is always written by the fixed block below, so the in-memory row
            ' with this id is removed first rather than passed through the loop.
            If my_OnlyInitialize = False Then PRV_DB_Movies.RS_Delete("id='[INTERNAL_USE]'")
            my_SW.WriteLine("<xml>")
            my_SW.WriteLine(vbTab & "<!-- DO NOT MODIFY THIS FILE! -->")
            my_SW.WriteLine(vbTab & "<movies>")
            my_SW.WriteLine(vbTab & vbTab & "<id>[INTERNAL_USE]</id>")
            my_SW.WriteLine(vbTab & vbTab & "<title>[DO NOT MODIFY!]</title>")
            my_SW.WriteLine(vbTab & vbTab & "<category>[DO NOT MODIFY!]</category>")
            my_SW.WriteLine(vbTab & vbTab & "<location>[DO NOT MODIFY!]</location>")
            my_SW.WriteLine(vbTab & vbTab & "<watched>[DO NOT MODIFY!]</watched>")
            my_SW.WriteLine(vbTab & "</movies>")

            If my_OnlyInitialize = False Then
                PBAR_Tree.Visible = True
                my_Total = PRV_DB_Movies.RS_Data.Length
                For my_i = 0 To PRV_DB_Movies.RS_Data.Length - 1
                    my_SW.WriteLine(vbTab & "<movies>")

                    ' Text fields pass through Parse_DBDataOUT before being placed between tags;
                    ' the watched value on the line below is written as stored.
                    my_SW.WriteLine(vbTab & vbTab & "<id>" & Module_MovieDB.Parse_DBDataOUT(PRV_DB_Movies.RS_Data(my_i).Item("id")) & "</id>")
                    my_SW.WriteLine(vbTab & vbTab & "<title>" & Module_MovieDB.Parse_DBDataOUT(PRV_DB_Movies.RS_Data(my_i).Item("title")) & "</title>")
                    my_SW.WriteLine(vbTab & vbTab & "<category>" & Module_MovieDB.Parse_DBDataOUT(PRV_DB_Movies.RS_Data(my_i).Item("category")) & "</category>")
                    my_SW.WriteLine(vbTab & vbTab & "<location>" & Module_MovieDB.Parse_DBDataOUT(PRV_DB_Movies.RS_Data(my_i).Item("location")) & "</location>")
                    my_SW.WriteLine(vbTab & vbTab & "<watched>" & PRV_DB_Movies.RS_Data(my_i).Item("watched") & "</watched>")

                    my_SW.WriteLine(vbTab & "</movies>")
                    Try 'NOTE: hack used to prevent software from halting/crashing if percentage is > 100%
                        ' Percent of records written, floored: with 3 records the bar shows 33,
                        ' then 66, then 100. When there are no records the loop does not run, so
                        ' my_Total is never a zero divisor here.
                        PBAR_Tree.Value = Math.Floor(((my_i + 1) * 100) / my_Total)
                        Application.DoEvents()
                    Catch my_Ex As Exception
                        PBAR_Tree.Value = 100
                    End Try
                Next

                PBAR_Tree.Visible = False
            End If

            my_SW.WriteLine("</xml>")
            my_SW.Close()
            ' Overwrites the movie file. The .tmp file stays on disk and is deleted at the start
            ' of the next save.
            File.Copy(my_TMP_File, PRV_DBFile_Movies, True)
            PRV_DB_Saving = False
            ' Restores the cursor captured before the wait cursor was set; the error path cannot
            ' reach that saved value and falls back to Cursors.Default.
            MyBase.Cursor = my_OldCursor
            Return True
        Catch my_Ex As Exception
            Update_LOG("ERROR [DB_SaveXML] [" & my_Ex.Message & "]", False)
            ' The side file is released, so the next save can delete it.
            If Not my_SW Is Nothing Then my_SW.Close()
            MessageBox.Show("FATAL ERROR: cannote save DB. Please close and reopen " & PRG_Name & "." & vbNewLine & "Error description: " & my_Ex.Message, PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
            PRV_DB_Saving = False
            MyBase.Cursor = Cursors.Default
            Return False
        End Try
    End Function
    ''' <summary>
    ''' When not initializing, it first adds the text typed in CB_Category to the combo's items if
    ''' the saved file has no matching category, then rewrites the whole file from those items. On
    ''' an exception it logs and falls through, returning the Boolean default False.
    ''' </summary>
    Public Function DB_Categories_SaveXML(Optional ByVal my_OnlyInitialize As Boolean = False) As Boolean
        Dim my_SW As StreamWriter = Nothing
        Try
            If my_OnlyInitialize = False Then
                If CB_Category.Text <> "" Then
                    PRV_DB_Categories = New Class_XMLDB(PRV_DBFile_Categories)
                    PRV_DB_Categories.DB_Open("", "")

                    ' The match is checked against the saved file, not against the combo's current
                    ' items.
                    PRV_DB_Categories.RS_Search("category='" & CB_Category.Text & "'")
                    If PRV_DB_Categories.RS_SearchResult.Length = 0 Then CB_Category.Items.Add(CB_Category.Text)
                    PRV_DB_Categories = Nothing
                End If
            End If

            ' Unlike the movie save, this writes straight to the target; StreamWriter replaces any
            ' existing content.
            my_SW = New StreamWriter(PRV_DBFile_Categories)

            my_SW.WriteLine("<xml>")
            my_SW.WriteLine(vbTab & "<!-- DO NOT MODIFY THIS FILE! -->")
            my_SW.WriteLine(vbTab & "<categories>")
            ' Placeholder record that Refresh_Categories filters out by this exact text.
            my_SW.WriteLine(vbTab & vbTab & "<category>[INTERNAL_USE_DO_NOT_MODIFY]</category>")
            my_SW.WriteLine(vbTab & "</categories>")

            If my_OnlyInitialize = False Then
                PRV_DB_Categories = New Class_XMLDB(PRV_DBFile_Categories)
                Dim my_i As Integer
                ' Each combo item becomes one record, written in the combo's current order.
                For my_i = 0 To CB_Category.Items.Count - 1
                    my_SW.WriteLine(vbTab & "<categories>")

                    my_SW.WriteLine(vbTab & vbTab & "<category>" & Module_MovieDB.Parse_DBDataOUT(CB_Category.Items(my_i).ToString) & "</category>")

                    my_SW.WriteLine(vbTab & "</categories>")
                Next
            Else
                ' First-time initialization seeds the file with fifteen fixed categories in place
                ' of the combo's items.
                my_SW.WriteLine(vbTab & "<categories>")
                my_SW.WriteLine(vbTab & vbTab & "<category>Action</category>")
                my_SW.WriteLine(vbTab & "</categories>")
                my_SW.WriteLine(vbTab & "<categories>")
                my_SW.WriteLine(vbTab & vbTab & "<category>Adventure</category>")
                my_SW.WriteLine(vbTab & "</categories>")
                my_SW.WriteLine(vbTab & "<categories>")
                my_SW.WriteLine(vbTab & vbTab & "<category>Animation</category>")
                my_SW.WriteLine(vbTab & "</categories>")
                my_SW.WriteLine(vbTab & "<categories>")
                my_SW.WriteLine(vbTab & vbTab & "<category>Drama</category>")
                my_SW.WriteLine(vbTab & "</categories>")
                my_SW.WriteLine(vbTab & "<categories>")
                my_SW.WriteLine(vbTab & vbTab & "<category>Comedy</category>")
                my_SW.WriteLine(vbTab & "</categories>")
                my_SW.WriteLine(vbTab & "<categories>")
                my_SW.WriteLine(vbTab & vbTab & "<category>Family</category>")
                my_SW.WriteLine(vbTab & "</categories>")
                my_SW.WriteLine(vbTab & "<categories>")
                my_SW.WriteLine(vbTab & vbTab & "<category>Science Fiction</category>")
                my_SW.WriteLine(vbTab & "</categories>")
                my_SW.WriteLine(vbTab & "<categories>")
                my_SW.WriteLine(vbTab & vbTab & "<category>Fantasy</category>")
                my_SW.WriteLine(vbTab & "</categories>")
                my_SW.WriteLine(vbTab & "<categories>")
                my_SW.WriteLine(vbTab & vbTab & "<category>Thriller</category>")
                my_SW.WriteLine(vbTab & "</categories>")
                my_SW.WriteLine(vbTab & "<categories>")
                my_SW.WriteLine(vbTab & vbTab & "<category>Romance</category>")
                my_SW.WriteLine(vbTab & "</categories>")
                my_SW.WriteLine(vbTab & "<categories>")
                my_SW.WriteLine(vbTab & vbTab & "<category>Crime</category>")
                my_SW.WriteLine(vbTab & "</categories>")
                my_SW.WriteLine(vbTab & "<categories>")
                my_SW.WriteLine(vbTab & vbTab & "<category>Western</category>")
                my_SW.WriteLine(vbTab & "</categories>")
                my_SW.WriteLine(vbTab & "<categories>")
                my_SW.WriteLine(vbTab & vbTab & "<category>Music</category>")
                my_SW.WriteLine(vbTab & "</categories>")
                my_SW.WriteLine(vbTab & "<categories>")
                my_SW.WriteLine(vbTab & vbTab & "<category>Horror</category>")
                my_SW.WriteLine(vbTab & "</categories>")
                my_SW.WriteLine(vbTab & "<categories>")
                my_SW.WriteLine(vbTab & vbTab & "<category>Mystery</category>")
                my_SW.WriteLine(vbTab & "</categories>")
            End If

            my_SW.WriteLine("</xml>")
            my_SW.Close()
            Return True
        Catch my_Ex As Exception
            Update_LOG("ERROR [DB_Categories_SaveXML] [" & my_Ex.Message & "]", True)
            If Not my_SW Is Nothing Then my_SW.Close()
        End Try
    End Function
#End Region

#Region " Other routines "
    ''' <summary>
    ''' Clears and refills both category lists from the file. TSCB_Movie keeps a prompt entry at
    ''' index 0, followed by the categories in file order; CB_Category is sorted afterwards.
    ''' </summary>
    Public Sub Refresh_Categories()
        Try
            PRV_DB_Categories = New Class_XMLDB(PRV_DBFile_Categories)
            PRV_DB_Categories.DB_Open("categories", "")

            CB_Category.Items.Clear()
            TSCB_Movie.Items.Clear()
            TSCB_Movie.Items.Add("Change category:")

            For my_i As Integer = 0 To PRV_DB_Categories.RS_Data.Length - 1
                If PRV_DB_Categories.RS_Data(my_i).Item("category") <> "[INTERNAL_USE_DO_NOT_MODIFY]" Then
                    CB_Category.Items.Add(PRV_DB_Categories.RS_Data(my_i).Item("category"))
                    TSCB_Movie.Items.Add(PRV_DB_Categories.RS_Data(my_i).Item("category"))
                End If
            Next

            ' Selects the prompt entry so no category is preselected in the toolbar list.
            TSCB_Movie.SelectedIndex = 0
            PRV_DB_Categories = Nothing
            ' Setting Sorted on a WinForms ComboBox sorts the items already added and keeps later
            ' additions in order.
            CB_Category.Sorted = True
        Catch my_Ex As Exception
            Update_LOG("ERROR [Refresh_Categories] [" & my_Ex.Message & "]", True)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the location list: a blank entry, four built-in places, then each distinct non-empty
    ''' location found in the movie records. The Hashtable holds every name already listed, so
    ''' records with "Shelf", "Shelf" and "Library" add only "Shelf".
    ''' </summary>
    Public Sub Refresh_Location()
        Try
            Dim my_TMP_Location As String

            Dim my_TempHT As New Hashtable
            my_TMP_Location = ""
            CB_Movie_Location.Items.Clear()
            CB_Movie_Location.Items.Add("")
            CB_Movie_Location.Items.Add("DVD case")
            CB_Movie_Location.Items.Add("DVD wallet")
            CB_Movie_Location.Items.Add("Library")
            CB_Movie_Location.Items.Add("TV bench")
            my_TempHT.Add("DVD case", "DVD case")
            my_TempHT.Add("DVD wallet", "DVD wallet")
            my_TempHT.Add("Library", "Library")
            my_TempHT.Add("TV bench", "TV bench")

            ' With no movie file the list keeps just the defaults, and the return skips the Sorted
            ' step below.
            If File.Exists(PRV_DBFile_Movies) = False Then Return
            ' On failure the DB's own error text is shown and the list keeps only the defaults.
            If PRV_DB_Movies.DB_Open("", "id|season|category|location|watched") = False Then
                MessageBox.Show("Cannot open DB! Error:" & vbNewLine & vbNewLine & PRV_DB_Movies.DB_Error, PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            For my_i As Integer = 0 To PRV_DB_Movies.RS_Data.Length - 1
                If PRV_DB_Movies.RS_Data(my_i).Item("id") <> "[INTERNAL_USE]" Then
                    ' The stored location is passed through Read_DSItem, and the converted value
                    ' is what gets compared against the Hashtable and added to the list.
                    my_TMP_Location = Module_MovieDB.Read_DSItem(PRV_DB_Movies.RS_Data(my_i).Item("location"))
                    If my_TMP_Location <> "" And my_TempHT.ContainsKey(my_TMP_Location) = False Then
                        my_TempHT.Add(my_TMP_Location, my_TMP_Location)
                        CB_Movie_Location.Items.Add(my_TMP_Location)
                    End If
                End If
            Next

            ' Clears the displayed text so no location appears selected after the refill.
            CB_Movie_Location.Text = ""

            CB_Movie_Location.Sorted = True
        Catch my_Ex As Exception
            Update_LOG("ERROR [Refresh_Location] [" & my_Ex.Message & "]", True)
        End Try
    End Sub
#End Region

End Class
