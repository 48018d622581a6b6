Imports System.IO
Imports Microsoft.Win32
Imports ICSharpCode.SharpZipLib
Imports System.Web
Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

#Region "Declarations"

    Dim PRV_DB_VideoHT As Hashtable
    ''' <summary>
    ''' Video ids taken from the third field of each accepted list line, in file order;
    ''' Rotate_Video_Bloopers draws its six thumbnails from here.
    ''' </summary>
    Dim PRV_DB_BloopersGallery As ArrayList

#End Region


#Region "Bloopers"

    ''' <summary>
    ''' Fetches a small stamp file and compares the text between "#last-upd:" and the next "#" with
    ''' the stored videoLastUpdate. Only when they differ does it download the zip, extract it into
    ''' the temp folder, copy Bloopers.txt over the local list and save the new stamp. After that it
    ''' rebuilds the list view and gallery from the local file even if the download failed, so the
    ''' previous list stays usable. Any exception, such as a failed extraction, is logged and skips
    ''' the rebuild.
    ''' </summary>
    Private Sub Refresh_VideoList()
        'carica lista video

        PRV_DB_VideoHT = New Hashtable

        Try

            Dim t_ok As Boolean

            Dim t_LastUpdate As String

            Dim t_text As String

            Dim t_error As Boolean
            Dim t_data() As Byte
            Dim t_dir As String

            t_ok = False

            t_LastUpdate = ""

            t_error = False

            t_text = ""

            t_data = Nothing

            'carica files da internet
            t_dir = get_TempDir()

            update_Status("Downloading video list - please wait", False)

            If (DEBUG_MODE) Then
                t_text = WEB_Get("http://localhost:1958/data/freemoviedb-data.txt", False)
            Else
                t_text = WEB_Get(Free_MovieDB.DB_BloopersUPD, False)
            End If

            ' A Nothing result is only flagged here; the local list file is still read below.
            If t_text Is Nothing Then
                t_error = True
            Else

                If InStr(t_text, "#last-upd:") > 0 Then
                    ' Example: "x#last-upd:A17#rest" becomes "A17#rest" after skipping the
                    ' 10-character marker, and then "A17" after the cut at the next "#". If no "#"
                    ' follows, InStr gives 0, Left is asked for length -1 and throws, and the
                    ' outer handler logs it.
                    t_text = Mid(t_text, InStr(t_text, "#last-upd:") + 10)
                    t_text = Strings.Left(t_text, InStr(t_text, "#") - 1)

                    ' If the stamp is unchanged, nothing is downloaded. The new stamp is saved
                    ' after a successful extraction even when the archive held no Bloopers.txt.
                    If Config_Read("videoLastUpdate", "") <> t_text Then
                        If (DEBUG_MODE) Then
                            t_data = WEB_Download("http://localhost:1958/data/freemoviedb-data.zip", t_dir, True, Nothing, False, True)
                        Else
                            t_data = WEB_Download(Free_MovieDB.DB_Bloopers, t_dir, True, Nothing, False, True)
                        End If

                        If Not t_data Is Nothing Then
                            If Not ExtractArchive(t_dir & "freemoviedb-data.zip", t_dir) Then Throw New Exception("cannot decompress video list [" & t_dir & "freemoviedb-data.zip]")
                            If File.Exists(t_dir & "Bloopers.txt") Then
                                Try
                                    If File.Exists(PRV_DBFile_Bloopers) Then File.Delete(PRV_DBFile_Bloopers)
                                    File.Copy(t_dir & "Bloopers.txt", PRV_DBFile_Bloopers, True)
                                Catch ex As Exception
                                    Throw New Exception("cannot copy video list [" & t_dir & "Bloopers.txt] in [" & PRV_DBFile_Bloopers & "] error: " & ex.Message)
                                End Try
                            End If

                            Config_Save("videoLastUpdate", t_text, "", False)
                        Else
                            t_error = True
                        End If
                    End If
                Else
                    ' Text without the marker counts as a failure, but the existing local list is
                    ' still loaded.
                    t_error = True
                End If
            End If

            ' FILTER_Bloopers_Last is reset so that a search for the same text as before still
            ' runs against the new list instead of returning early.
            ListView_Bloopers.Items.Clear()
            FILTER_Bloopers_Last = ""
            FILTER_Bloopers_Highlight = False

            PRV_DB_BloopersGallery = New ArrayList

            If File.Exists(PRV_DBFile_Bloopers) Then
                Dim drHreader1 As StreamReader
                Dim Riga As String

                drHreader1 = New StreamReader(PRV_DBFile_Bloopers)
                Riga = ""
                Do While drHreader1.EndOfStream = False
                    Riga = Trim(drHreader1.ReadLine)

                    ' Lines before this header are ignored. Once it is seen, blank lines are
                    ' skipped, a lastupdate line supplies the date text for the label, and a line
                    ' with exactly three "|" fields becomes an item. Example: "Title|x|abc123"
                    ' shows "Title", is tagged "abc123" and adds "abc123" to the gallery. Lines
                    ' with any other field count are dropped silently.
                    If Riga = "#freemoviedb.bloopers#" Then
                        t_ok = True
                    ElseIf Riga <> "" And t_ok Then
                        If Strings.Left(Riga, 24) = "#freemoviedb.lastupdate#" Then
                            ' Everything after the 24-character marker is kept as shown.
                            t_LastUpdate = Mid(Riga, 25)
                        Else
                            Dim values() As String = Riga.Split("|"c)
                            If values.Length = 3 Then
                                PRV_DB_BloopersGallery.Add(values(2))

                                Dim my_item As ListViewItem = New ListViewItem
                                my_item.Text = values(0)
                                my_item.Tag = values(2)
                                my_item.Group = ListView_Bloopers.Groups("ListViewGroup_Bloopers")
                                ListView_Bloopers.Items.Add(my_item)
                            End If
                        End If
                    End If

                Loop
                drHreader1.Close()

            End If

            ' This runs only after the gallery has been rebuilt, so the thumbnails come from the
            ' new list.
            Rotate_Video_Bloopers()

            update_Status("", False)

            ColumnHeader_Bloopers.Text = ListView_Bloopers.Items.Count() & " video"

            ' The status was cleared just above, so the error text is what stays visible.
            If t_error Then update_Status("cannot download video list. Verify the log for more info.", True)

            ' t_ok only means the header line was found; a list with no valid lines still reports
            ' a total of 0.
            If t_ok Then
                Label_Bloopers_Indexed.Text = "Total video indexed: " & PRV_DB_BloopersGallery.Count & " (updated on " & t_LastUpdate & ")"
            Else
                Label_Bloopers_Indexed.Text = "Incorrect video list format - Click here to download again the video list"
            End If

            ' A message box appears only when the file exists but has no header; a missing file
            ' changes only the label.
            If Not t_ok And File.Exists(PRV_DBFile_Bloopers) Then
                MessageBox.Show("Incorrect video list format", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If


        Catch ex As Exception
            Update_LOG("ERROR [Refresh_VideoList] [" & ex.Message & "]", True)
        End Try

    End Sub


    ''' <summary>
    ''' Fills the six picture boxes from the gallery. Each box gets the id at the index that
    ''' Rotate_Fanart_GetRnd returns for the same my_disordered table and the gallery count.
    ''' </summary>
    Sub Rotate_Video_Bloopers()

        ' rotate immagini dalla directory cache
        Dim my_disordered As Hashtable = New Hashtable
        Dim t_file As String = ""
        Dim pos As Double

        ' With fewer than six ids, for example 5, all six boxes are cleared, untagged and hidden,
        ' and none is filled.
        If PRV_DB_BloopersGallery.Count = 0 Or PRV_DB_BloopersGallery.Count < 6 Then
            PB_Bloopers_1.Image = Nothing
            PB_Bloopers_1.Tag = ""
            PB_Bloopers_1.Visible = False
            PB_Bloopers_2.Image = Nothing
            PB_Bloopers_2.Tag = ""
            PB_Bloopers_2.Visible = False
            PB_Bloopers_3.Image = Nothing
            PB_Bloopers_3.Tag = ""
            PB_Bloopers_3.Visible = False
            PB_Bloopers_4.Image = Nothing
            PB_Bloopers_4.Tag = ""
            PB_Bloopers_4.Visible = False
            PB_Bloopers_5.Image = Nothing
            PB_Bloopers_5.Tag = ""
            PB_Bloopers_5.Visible = False
            PB_Bloopers_6.Image = Nothing
            PB_Bloopers_6.Tag = ""
            PB_Bloopers_6.Visible = False
        Else
            pos = PRV_DB_BloopersGallery.Count

            t_file = PRV_DB_BloopersGallery.Item(Rotate_Fanart_GetRnd(my_disordered, pos))
            Show_Youtube_Image(PB_Bloopers_1, t_file)
            t_file = PRV_DB_BloopersGallery.Item(Rotate_Fanart_GetRnd(my_disordered, pos))
            Show_Youtube_Image(PB_Bloopers_2, t_file)
            t_file = PRV_DB_BloopersGallery.Item(Rotate_Fanart_GetRnd(my_disordered, pos))
            Show_Youtube_Image(PB_Bloopers_3, t_file)
            t_file = PRV_DB_BloopersGallery.Item(Rotate_Fanart_GetRnd(my_disordered, pos))
            Show_Youtube_Image(PB_Bloopers_4, t_file)
            t_file = PRV_DB_BloopersGallery.Item(Rotate_Fanart_GetRnd(my_disordered, pos))
            Show_Youtube_Image(PB_Bloopers_5, t_file)
            t_file = PRV_DB_BloopersGallery.Item(Rotate_Fanart_GetRnd(my_disordered, pos))
            Show_Youtube_Image(PB_Bloopers_6, t_file)
        End If

    End Sub

    ''' <summary>
    ''' Keeps thumbnails on disk as &lt;id&gt;.jpg in DB_PATH_Images_Youtube and downloads one only
    ''' when its file is missing. The box Tag receives the id that PB_Bloopers_Click plays. An empty
    ''' Tag means the box has nothing to play.
    ''' </summary>
    Sub Show_Youtube_Image(ByRef my_PictureBox As PictureBox, ByVal my_YoutubeID As String)
        ' visualizza immagini youtube che partono da youtubeid
        Dim t_data As Byte()
        Dim t_dest As BinaryWriter

        Try
            ' The id comes from the downloaded list and becomes part of a file path. An id such as
            ' "..\x" resolves outside the cache folder, so it is rejected before any download or
            ' file access.
            If Not Is_In_Youtube_Cache(DB_PATH_Images_Youtube & my_YoutubeID & ".jpg") Then
                my_PictureBox.Image = Nothing
                my_PictureBox.Tag = ""

                Update_LOG("Show_Youtube_Image: [" & my_YoutubeID & "] invalid video id", False)
                Exit Sub
            End If

            If Not File.Exists(DB_PATH_Images_Youtube & my_YoutubeID & ".jpg") Then

                ' The id is substituted for "<youtubeid>" in DB_YoutubeVideo to build the image
                ' address.
                t_data = WEB_Download(DB_YoutubeVideo.Replace("<youtubeid>", my_YoutubeID), "", False, Nothing, False, True)
                my_PictureBox.Visible = True

                If Not t_data Is Nothing Then
                    t_dest = New BinaryWriter(System.IO.File.Create(DB_PATH_Images_Youtube & my_YoutubeID & ".jpg"))
                    t_dest.Write(t_data)
                    t_dest.Close()
                Else
                    my_PictureBox.Image = Nothing
                    my_PictureBox.Tag = ""

                    Update_LOG("Show_Youtube_Image: [" & my_YoutubeID & "] no image?", False)
                    Exit Sub
                End If
            End If

            ' Image.FromFile keeps the cache file open while the image is in use by the box.
            my_PictureBox.Image = System.Drawing.Image.FromFile(Path.GetFullPath(DB_PATH_Images_Youtube & my_YoutubeID & ".jpg"))
            my_PictureBox.Tag = my_YoutubeID
            my_PictureBox.Visible = True


        Catch ex As Exception
            ' Any failure leaves the box empty with an empty Tag; its Visible state is not
            ' changed.
            my_PictureBox.Image = Nothing
            my_PictureBox.Tag = ""

            Update_LOG("ERROR [Show_Youtube_Image] [" & ex.Message & "]", False)
        End Try

    End Sub

    ''' <summary>
    ''' Resolves both the candidate path and a dummy "x.jpg" inside the cache through GetFullPath,
    ''' then compares their folders with an ordinal, case-insensitive match. Example: for an id of
    ''' "a\b", the folder is the cache's subfolder "a", which does not match, so the result is
    ''' False.
    ''' </summary>
    Private Function Is_In_Youtube_Cache(ByVal my_File As String) As Boolean
        ' verifica che il file resti nella directory cache immagini youtube
        Dim t_baseDir As String = Path.GetDirectoryName(Path.GetFullPath(DB_PATH_Images_Youtube & "x.jpg"))
        Dim t_fileDir As String = Path.GetDirectoryName(Path.GetFullPath(my_File))
        Return String.Equals(t_baseDir, t_fileDir, StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' The label invites a click when the list format is wrong; the click runs the whole download
    ''' and rebuild again.
    ''' </summary>
    Private Sub Label_Bloopers_Indexed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_Bloopers_Indexed.Click
        Refresh_VideoList()
    End Sub

    Private Sub PB_Rotate_Bloopers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_Rotate_Bloopers.Click
        Rotate_Video_Bloopers()
    End Sub

    ''' <summary>
    ''' Only rows painted Gold by a search go back to White; rows in any other color are left alone.
    ''' </summary>
    Private Sub remove_ListBox_Highlight(ByRef my_ListBox As ListView)
        'aperto listbox: rimuove evidenziazione
        'chiuso listbox: rimuove evidenziazione su precedente selezione

        Dim i As Integer

        Try
            For i = 0 To my_ListBox.Items.Count - 1
                If my_ListBox.Items(i).BackColor = Color.Gold Then
                    my_ListBox.Items(i).BackColor = Color.White
                End If
            Next
        Catch ex As Exception
            Update_LOG("ERROR [remove_ListBox_Highlight] [" & ex.Message & "]", False)
        End Try

    End Sub

    Private Sub PB_Bloopers_Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_Bloopers_Search.Click
        'finestra di ricerca

        Dim t_find As Boolean

        Dim i As Integer

        Try
            If PRG_Loading Then
                show_LoadingMsg()
                Exit Sub
            End If

            ' Repeating the last search text does nothing. The comparison happens before trimming,
            ' so "abc " and "abc" count as different.
            If (FILTER_Bloopers_Last = TB_Bloopers_Search.Text) Then
                Exit Sub
            End If

            remove_ListBox_Highlight(ListView_Bloopers)

            TB_Bloopers_Search.Text = TB_Bloopers_Search.Text.Trim()

            FILTER_Bloopers_Highlight = False
            FILTER_Bloopers_Pos = -1

            FILTER_Bloopers_Last = TB_Bloopers_Search.Text

            t_find = False

            ' Matching is a case-insensitive substring test done with ToUpper. Every match is
            ' painted Gold, and FILTER_Bloopers_Pos keeps the first one.
            If (ListView_Bloopers.Items.Count > 0) And (FILTER_Bloopers_Last <> "") Then

                For i = 0 To ListView_Bloopers.Items.Count - 1
                    If InStr(ListView_Bloopers.Items(i).Text.ToUpper(), FILTER_Bloopers_Last.ToUpper()) > 0 Then
                        If FILTER_Bloopers_Pos = -1 Then
                            FILTER_Bloopers_Pos = i
                        End If

                        ListView_Bloopers.Items(i).BackColor = Color.Gold

                        t_find = True
                    End If
                Next

            End If

            If t_find Then

                'scroll della listbox fino alla prima voce evidenziata
                Try
                    ' The list scrolls to the top first, then to the row five below the first
                    ' match, so the match shows with some rows after it. Example: with 100 rows, a
                    ' match at 10 brings row 15 into view; a match at 97 gives 102, which is past
                    ' the end, so row 97 itself is used. Any scrolling error is ignored.
                    ListView_Bloopers.Items(0).EnsureVisible()
                    If FILTER_Bloopers_Pos + 5 < ListView_Bloopers.Items.Count Then
                        ListView_Bloopers.Items.Item(FILTER_Bloopers_Pos + 5).EnsureVisible()
                    Else
                        ListView_Bloopers.Items.Item(FILTER_Bloopers_Pos).EnsureVisible()
                    End If
                Catch ex As Exception
                End Try
            End If

            ' An empty search clears the highlights without showing a message.
            If Not t_find And FILTER_Bloopers_Last <> "" Then
                MessageBox.Show("Video not found!", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

        Catch ex As Exception
            Update_LOG("ERROR [PB_Bloopers_Search_Click] [" & ex.Message & "]", False)
        End Try

    End Sub

    Private Sub TB_Bloopers_Search_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TB_Bloopers_Search.KeyUp
        ' Enter runs the same search as the button. The handler never uses its arguments, so
        ' Nothing is passed.
        If e.KeyCode = Keys.Enter Then PB_Bloopers_Search_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' One handler serves the six picture boxes and the list selection, using late-bound calls. For
    ''' the list, it reads the tag of the first selected item. For a picture box, that call throws,
    ''' and its own Tag is used instead. A list with no selection throws too and falls back to the
    ''' list's Tag. An empty or Nothing result plays nothing.
    ''' </summary>
    Private Sub PB_Bloopers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_Bloopers_1.Click, PB_Bloopers_2.Click, PB_Bloopers_3.Click, PB_Bloopers_4.Click, PB_Bloopers_5.Click, PB_Bloopers_6.Click, ListView_Bloopers.SelectedIndexChanged
        Dim t_youtubeID As String

        Try
            ' mostra video youtube
            t_youtubeID = ""

            Try
                t_youtubeID = sender.selecteditems(0).tag
            Catch ex As Exception
                t_youtubeID = ""
            End Try

            If t_youtubeID = "" Then
                Try
                    ' click on picturebox
                    t_youtubeID = sender.tag
                Catch ex As Exception
                    t_youtubeID = ""
                End Try
            End If

            If t_youtubeID <> "" Then

                update_Status("Loading video, please wait...", False)

                ' Replaces the browser page with a fixed-size iframe that embeds the video by its
                ' id.
                WebBrowser_Bloopers.DocumentText = "<body style='margin: 0px 0px 0px 0px;'><iframe width=""427"" height=""250"" src=""http://www.youtube.com/embed/" & t_youtubeID & """ frameborder=""0"" allowfullscreen></iframe></body>"
                update_Status("", False)
            End If
        Catch ex As Exception
            Update_LOG("ERROR [PB_Bloopers_Click] [" & ex.Message & "]", False)
            update_Status("", False)
        End Try

    End Sub

#End Region


    ''' <summary>
    ''' Blinks the status label: red lasts 2000 ms and white lasts 500 ms. The timer is disabled
    ''' while its Interval changes and is then enabled again, so each tick restarts the timing with
    ''' the new interval.
    ''' </summary>
    Private Sub Timer_Alert_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Alert.Tick
        'alert: freemoviedb.new version disponibile
        Timer_Alert.Enabled = False

        Lbl_Status.Image = Nothing
        If Lbl_Status.BackColor = Color.Red Then
            Lbl_Status.BackColor = Color.White
            Timer_Alert.Interval = 500
        Else
            Lbl_Status.BackColor = Color.Red
            Timer_Alert.Interval = 2000
        End If
        Timer_Alert.Enabled = True

    End Sub

End Class
