' Shared settings and helpers for a local movie database built from themoviedb.org data. The
' declarations hold storage folder paths, which are declared here without a value and must be
' assigned before use, along with request templates and status texts. The helpers clean dataset
' values, escape text before it is stored, and undo that escaping after it is read.
' Parse_DBDataOUT and Parse_DBDataIN form a matched pair: the entity markers the first writes are
' the ones the second restores. The remaining routines write resized copies of images, show an
' image in a window scaled to fit the screen, and report how much disk space the data folders use.
Imports System.IO

Module Module_MovieDB

#Region "--- DECLARATIONS ---"

    Public DB_PATH As String                                    'XML main Path
    Public DB_PATH_Movies As String                             'XML Movies
    Public DB_PATH_Actors As String                             'XML Actors
    Public DB_PATH_Images As String                             'Images Path
    Public DB_PATH_Images_Poster As String                      'Images Poster
    Public DB_PATH_Images_Backdrop As String                    'Images Backdrop
    Public DB_PATH_Images_Actor As String                       'Images Actors
    Public DB_PATH_Images_Youtube As String                     'Images Youtube

    Public PRG_APIKEY As String = "YOUR_TMDB_API_KEY"           'ThemoviesDB.org APIKEY

    Public DB_Mirror As String = "http://api.themoviedb.org/2.1"      'Provider Mirror URL

    Public DB_Language As String = "en"                         'Provider dafault language
    Public DB_DefaultLanguage As String = "en"                  'Provider Default Language

    ''' <summary>
    ''' These templates are built once, when the module is initialised, from the starting value of
    ''' PRG_APIKEY, so assigning a new key later leaves them unchanged. Callers must replace the
    ''' &lt;language&gt; and &lt;search&gt; or &lt;id&gt; placeholders and add the result to
    ''' DB_Mirror.
    ''' </summary>
    Public DB_QueryMovie As String = "/Movie.search/<language>/xml/" & PRG_APIKEY & "/<search>"
    Public DB_GetMovie As String = "/Movie.getInfo/<language>/xml/" & PRG_APIKEY & "/<id>"
    Public DB_GetActor As String = "/Person.getInfo/<language>/xml/" & PRG_APIKEY & "/<id>"

    ''' <summary>
    ''' The &lt;youtubeid&gt; placeholder must be replaced with a video id to get that video's
    ''' preview image.
    ''' </summary>
    Public DB_YoutubeVideo As String = "http://i2.ytimg.com/vi/<youtubeid>/default.jpg"

    Public DBNET_MsgSearch As String = "Searching movies data from themoviedb.org - please wait"       'Download/Extract XML Movie Database
    Public DBNET_MsgDownload As String = "Downloading movie data from themoviedb.org - please wait"    'Download/Extract XML Movie Database
    Public DBNET_MsgDownloadImg As String = "Downloading images from themoviedb.org - please wait"     'Download Movie Poster from Web
    Public DBNET_MsgServerDown As String = "cannot download data from themoviedb.org - server unreachable"

    Public DB_BloopersUPD As String = "http://www.fennomex.example/data/freemoviedb-data.txt"   'Bloopers version
    Public DB_Bloopers As String = "http://www.fennomex.example/data/freemoviedb-data.zip"       'Bloopers mirror

#End Region

#Region "--- MISC Functions ---"

    ''' <summary>
    ''' Returns "" for Nothing or DBNull. Otherwise it removes at most one "|" from each end, so
    ''' "|Drama|" gives "Drama" and "||x||" gives "|x|".
    ''' </summary>
    Public Function Read_DSItem(ByVal my_Object As Object) As String                    'Read Data From Dataset

        If IsNothing(my_Object) = False Then
            Dim my_Data As String
            If IsDBNull(my_Object) = True Then Return ""
            my_Data = Convert.ToString(my_Object)
            If Left(my_Data, 1) = "|" Then my_Data = Mid(my_Data, 2)
            If Right(my_Data, 1) = "|" Then my_Data = Mid(my_Data, 1, my_Data.Length - 1)
            Return my_Data
        Else
            Return ""
        End If

    End Function

    ''' <summary>
    ''' Returns the text after the last "/", so ".../w500/abc.jpg" gives "abc.jpg". If there is no
    ''' slash, LastIndexOf gives -1 and the whole string is returned. The Substring call on an
    ''' Object is resolved by late binding.
    ''' </summary>
    Public Function Read_DSFile(ByVal my_WebFile As Object) As String                   'Read Filename from web

        If IsNothing(my_WebFile) = False Then
            If IsDBNull(my_WebFile) = False Then
                Return my_WebFile.Substring(my_WebFile.LastIndexOf("/") + 1)
            End If
        End If
        Return ""

    End Function

    ''' <summary>
    ''' Trims the text, deletes \ | &lt; and &gt;, and turns both kinds of quote into a backtick. An
    ''' empty string or Nothing is returned unchanged, because VB compares Nothing as equal to "".
    ''' </summary>
    Public Function Remove_SpecialCHR(ByVal my_Data As String) As String                'Remove special CHAR only

        If my_Data <> "" Then
            my_Data = Trim(my_Data)
            my_Data = my_Data.Replace("\", "")
            my_Data = my_Data.Replace("|", "")
            my_Data = my_Data.Replace("<", "")
            my_Data = my_Data.Replace(">", "")
            my_Data = my_Data.Replace(ControlChars.Quote, "`")
            my_Data = my_Data.Replace("'", "`")
        End If
        Return my_Data

    End Function

    ''' <summary>
    ''' Turns "&amp;" into an entity first, so the entities added by the later steps are not escaped
    ''' a second time. CrLf is replaced before a lone Lf, so a Windows line break becomes one marker
    ''' and does not leave a stray CR behind. Input that is only whitespace fails the Trim check and
    ''' is returned unchanged. Example: "Tom &amp; &lt;Jerry&gt;" becomes "Tom &amp;amp;
    ''' &amp;lt;Jerry&amp;gt;".
    ''' </summary>
    Public Function Parse_DBDataOUT(ByVal my_Data As String) As String                  'Convert special CHR before Saving to DataBase
        If Trim(my_Data) <> "" Then
            my_Data = Trim(my_Data)
            my_Data = my_Data.Replace("&", "&amp;")
            my_Data = my_Data.Replace(ControlChars.CrLf, "&lt;br&gt;")
            my_Data = my_Data.Replace(ControlChars.Lf, "&lt;br&gt;")
            my_Data = my_Data.Replace("\", "&#92;")
            my_Data = my_Data.Replace("|", "&#124;")
            my_Data = my_Data.Replace("<", "&lt;")
            my_Data = my_Data.Replace(">", "&gt;")
            my_Data = my_Data.Replace(ControlChars.Quote, "&quot;")
            ' Both the apostrophe and the backtick become "&#96;", so an apostrophe comes back
            ' from Parse_DBDataIN as a backtick.
            my_Data = my_Data.Replace("'", "&#96;")
            my_Data = my_Data.Replace("`", "&#96;")
        End If
        Return my_Data
    End Function

    ''' <summary>
    ''' Lets a DBNull field value be passed straight in, and always returns "".
    ''' </summary>
    Public Function Parse_DBDataOUT(ByVal my_Data As DBNull) As String                  'Overload for empty data
        Return ""
    End Function

    ''' <summary>
    ''' Reverses Parse_DBDataOUT. Every line break comes back as a bare Lf, so a CrLf pair is not
    ''' restored.
    ''' </summary>
    Public Function Parse_DBDataIN(ByVal my_Data As String) As String            'Convert back the special CHR after reading from DataBase
        If my_Data <> "" Then
            my_Data = Trim(my_Data)
            ' The line-break marker is decoded before "&lt;" and "&gt;". Otherwise it would turn
            ' into the text "<br>" and only become a line break through the last replacement. Text
            ' that was literally "<br>" was stored the same way as a line break, so it also comes
            ' back as Lf.
            my_Data = my_Data.Replace("&lt;br&gt;", ControlChars.Lf)
            my_Data = my_Data.Replace("&#92;", "\")
            my_Data = my_Data.Replace("&#124;", "|")
            my_Data = my_Data.Replace("&lt;", "<")
            my_Data = my_Data.Replace("&gt;", ">")
            my_Data = my_Data.Replace("&quot;", ControlChars.Quote)
            my_Data = my_Data.Replace("&#96;", "`")
            ' "&amp;" is decoded last so text that was literally "&lt;" (stored as "&amp;lt;")
            ' comes back as "&lt;" and not as "<".
            my_Data = my_Data.Replace("&amp;", "&")

            ' This also turns any raw "<br>" already in the stored text into a line break.
            my_Data = my_Data.Replace("<br>", ControlChars.Lf)
        End If
        Return my_Data
    End Function

#End Region

#Region "--- IMAGE Functions ---"

    ''' <summary>
    ''' Compares each installed codec's FormatID with the GUID of the requested format and returns
    ''' the first match, or Nothing if there is none.
    ''' </summary>
    Private Function GetEncoder(ByVal format As System.Drawing.Imaging.ImageFormat) As System.Drawing.Imaging.ImageCodecInfo              'Function needed for Saving Image

        Dim codecs As System.Drawing.Imaging.ImageCodecInfo() = System.Drawing.Imaging.ImageCodecInfo.GetImageDecoders()
        Dim codec As System.Drawing.Imaging.ImageCodecInfo
        For Each codec In codecs
            If codec.FormatID = format.Guid Then
                Return codec
            End If
        Next codec
        Return Nothing
    End Function

    ''' <summary>
    ''' Draws the whole source image stretched to exactly my_Width by my_Height, so the aspect ratio
    ''' is not kept. It saves the result next to the source with a "tmb_" prefix, for example
    ''' "C:\img\poster.jpg" becomes "C:\img\tmb_poster.jpg". The extension check ignores case, and
    ''' only names ending in .jpg or .png produce an output file. Any exception is logged and gives
    ''' False.
    ''' </summary>
    Public Function Resize_Image(ByVal my_ImageFile As String, ByVal my_Width As Integer, ByVal my_Height As Integer) As Boolean
        Try
            Dim myImage As New Bitmap(Image.FromFile(Path.GetFullPath(my_ImageFile)))
            Dim ImageResized As New Bitmap(my_Width, my_Height)
            Dim myGraphic As Graphics = Graphics.FromImage(ImageResized)

            If my_ImageFile.ToUpper.EndsWith(".JPG") = True Then

                Dim myEncoderInfo As System.Drawing.Imaging.ImageCodecInfo = GetEncoder(System.Drawing.Imaging.ImageFormat.Jpeg)
                Dim myEncoderParameters As New System.Drawing.Imaging.EncoderParameters(1)

                myGraphic.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
                myGraphic.DrawImage(myImage, New Rectangle(0, 0, my_Width, my_Height), New Rectangle(0, 0, myImage.Width, myImage.Height), GraphicsUnit.Pixel)
                myGraphic.Dispose()
                ' Asks the encoder for quality 85.
                myEncoderParameters.Param(0) = New System.Drawing.Imaging.EncoderParameter(System.Drawing.Imaging.Encoder.Quality, 85L)
                ImageResized.Save(Path.GetFullPath(Path.GetDirectoryName(my_ImageFile) & "\tmb_" & Path.GetFileName(my_ImageFile)), myEncoderInfo, myEncoderParameters)

                myImage.Dispose()
                ImageResized.Dispose()

            ElseIf my_ImageFile.ToUpper.EndsWith(".PNG") = True Then

                Dim myEncoderInfo As System.Drawing.Imaging.ImageCodecInfo = GetEncoder(System.Drawing.Imaging.ImageFormat.Png)
                Dim myEncoderParameters As New System.Drawing.Imaging.EncoderParameters(1)

                myGraphic.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
                myGraphic.DrawImage(myImage, New Rectangle(0, 0, my_Width, my_Height), New Rectangle(0, 0, myImage.Width, myImage.Height), GraphicsUnit.Pixel)
                myGraphic.Dispose()
                myEncoderParameters.Param(0) = New System.Drawing.Imaging.EncoderParameter(System.Drawing.Imaging.Encoder.Quality, 85L)
                ImageResized.Save(Path.GetFullPath(Path.GetDirectoryName(my_ImageFile) & "\tmb_" & Path.GetFileName(my_ImageFile)), myEncoderInfo, myEncoderParameters)

                myImage.Dispose()
                ImageResized.Dispose()

            End If

            Return True

        Catch ex As Exception
            Update_LOG("ERROR [Resize_Image] [" & ex.Message & "]", False)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' An empty path gives True and shows nothing. The window is shown without blocking, so the
    ''' method returns while the window stays open; clicking the picture closes it or opens a menu.
    ''' </summary>
    Public Function ShowFull_Image(ByVal my_ImageFile As String, ByVal my_Title As String) As Boolean
        Try
            If my_ImageFile = "" Then Return True

            Dim dim_Form As Form
            Dim dim_PicBox As PictureBox
            Dim my_Width As Integer
            Dim my_Height As Integer
            Dim new_LocX As Integer
            Dim new_LocY As Integer

            If File.Exists(my_ImageFile) = True Then

                dim_Form = New Form
                dim_PicBox = New PictureBox

                dim_Form.Visible = False
                dim_Form.ShowInTaskbar = False
                dim_Form.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedToolWindow
                dim_Form.Text = my_Title
                dim_Form.StartPosition = FormStartPosition.Manual

                Application.DoEvents()

                With dim_PicBox
                    .SizeMode = PictureBoxSizeMode.AutoSize
                    .Location = New Point(0, 0)
                    .Cursor = Cursors.Hand
                    .Image = Image.FromFile(Path.GetFullPath(my_ImageFile))
                    .Tag = my_ImageFile
                    dim_Form.Controls.Add(dim_PicBox)

                    ' Fits an image that is too large to the primary screen's working area while
                    ' keeping its shape. Example with a 1920x1040 area: a 3000x1500 image gets
                    ' width 1910 and height floor(1910*1500/3000)=955, and since 955 fits, no
                    ' second step is needed.
                    If .Width > Screen.PrimaryScreen.WorkingArea.Width Then          'Width major

                        my_Width = Screen.PrimaryScreen.WorkingArea.Width - 10
                        my_Height = Math.Floor(((my_Width * .Height) / .Width))
                        If my_Height > Screen.PrimaryScreen.WorkingArea.Height Then
                            my_Height = Screen.PrimaryScreen.WorkingArea.Height - 25
                            my_Width = Math.Floor(((my_Height * .Width) / .Height))
                        End If

                        .SizeMode = PictureBoxSizeMode.StretchImage
                        .Width = my_Width
                        .Height = my_Height

                    ' Example with a 1920x1040 area: an 800x2000 image gets height 1015 and width
                    ' floor(1015*800/2000)=406.
                    ElseIf .Height > Screen.PrimaryScreen.WorkingArea.Height Then  'Height major

                        my_Height = Screen.PrimaryScreen.WorkingArea.Height - 25
                        my_Width = Math.Floor(((my_Height * .Width) / .Height))
                        If my_Width > Screen.PrimaryScreen.WorkingArea.Width Then
                            my_Width = Screen.PrimaryScreen.WorkingArea.Width - 10
                            my_Height = Math.Floor(((my_Width * .Height) / .Width))
                        End If

                        .SizeMode = PictureBoxSizeMode.StretchImage
                        .Width = my_Width
                        .Height = my_Height

                    End If

                    ' The form is sized to the picture box plus the form's margins and 18 extra
                    ' pixels of height. This happens after any scaling, so it matches the final
                    ' picture size.
                    dim_Form.Size = New Point(.Width + dim_Form.Margin.Right + dim_Form.Margin.Left, .Height + dim_Form.Margin.Top + dim_Form.Margin.Bottom + 18)

                    ' Centres the form on each axis where it fits. Where it does not fit, x is set
                    ' to -3 or y to 0. Example: a 1000-wide form in a 1920-wide area gets x = 460.
                    If dim_Form.Width < Screen.PrimaryScreen.WorkingArea.Width Then
                        new_LocX = (Screen.PrimaryScreen.WorkingArea.Width - dim_Form.Width) / 2
                    Else
                        new_LocX = -3
                    End If
                    If dim_Form.Height < Screen.PrimaryScreen.WorkingArea.Height Then
                        new_LocY = (Screen.PrimaryScreen.WorkingArea.Height - dim_Form.Height) / 2
                    Else
                        new_LocY = 0
                    End If

                    Application.DoEvents()

                    dim_Form.Location = New Point(new_LocX, new_LocY)

                    dim_Form.Visible = True

                    ' The handler is attached to the picture box, so the handler's sender is that
                    ' box and the box's parent is the form created above.
                    AddHandler .MouseClick, AddressOf Full_Image_Click

                End With

                Return True

            Else
                MessageBox.Show("Image [" & my_ImageFile & "] not found!", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

        Catch ex As Exception
            ' After logging, the function ends without a Return, so it gives the default False.
            Update_LOG("ERROR [ShowFull_Image] [" & ex.Message & "]", True)
        End Try

    End Function

    ''' <summary>
    ''' A left click disposes the picture box's parent form, which closes the image window. A right
    ''' click stores the picture box in the main form, hides the TSM_Copy_ImgTmb item and opens the
    ''' CMS_Images menu at the cursor.
    ''' </summary>
    Private Sub Full_Image_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then
                sender.parent.dispose()
            ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
                Form_Main.DAT_ImageMenu_Picture = sender
                Form_Main.TSM_Copy_ImgTmb.Visible = False
                Form_Main.CMS_Images.Show(Windows.Forms.Cursor.Position)
            End If
        Catch ex As Exception
            Update_LOG("ERROR [Full_Image_Click] [" & ex.Message & "]", False)
        End Try
    End Sub

#End Region

#Region "--- Calculations ---"

    ''' <summary>
    ''' Adds get_DirectorySize for the movie folder and the image folder, then divides by 1024 twice
    ''' and formats the result with no decimals. Example: 5,242,880 in total gives "5". Any
    ''' exception gives "???" in place of a number.
    ''' </summary>
    Public Function calculate_DBSize() As String
        Try
            Dim my_PathList() As String = {DB_PATH_Movies, DB_PATH_Images}          'Main Paths where there are data to read
            Dim my_Path As String
            Dim my_size As Double

            my_Path = ""
            my_size = 0
            For Each my_Path In my_PathList
                my_size = my_size + get_DirectorySize(my_Path)
            Next
            Return FormatNumber(my_size / 1024 / 1024, 0)

        Catch ex As Exception
            Return "???"
        End Try
    End Function

#End Region


End Module
