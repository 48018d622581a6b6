Imports System.CodeDom.Compiler
Imports System.Diagnostics
Imports System.Data
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.IO.Compression
Imports System.Xml
Imports System.Security.Cryptography

''' <summary>
''' Fetches web content for the application and checks for updates and for changes to its own
''' executable, with an optional proxy on each request. WEB_InitProxy fills the shared proxy
''' settings. WEB_Download and WEB_Get, and through it WEB_GetDS, attach a proxy through
''' WEB_SetProxy only when that address is non-empty. WEB_InitDATA downloads a text file that must
''' contain a marker and stores it in WEB_Site_DATA, which WEB_CheckUpdate and WEB_Verify_MD5_EXE
''' then search for values that end at "#" after key strings. Failures are logged with the API key
''' masked, optionally shown to the user, and reported through a Nothing return and the
''' WEB_Error_404 flag.
''' </summary>
Module Module_Internet

#Region "PROXY"
    ''' <summary>
    ''' Settings shared by every request path. An empty ProxyAddress means requests go out without a
    ''' proxy, since each caller checks it before calling WEB_SetProxy.
    ''' </summary>
    Public WEB_Proxy_Config As STR_Proxy

    ''' <summary>
    ''' Replaced with a new WebProxy on each WEB_SetProxy call, so it holds the proxy for the last
    ''' request configured.
    ''' </summary>
    Dim WEB_Proxy As WebProxy

    Public Structure STR_Proxy
        Dim ProxyAddress As String
        Dim ProxyUser As String
        Dim ProxyPassword As String
    End Structure

    Public Function WEB_InitProxy(
        ByVal my_ProxyURL As String,
        ByVal my_ProxyUser As String,
        ByVal my_ProxyPassword As String) As Boolean

        If my_ProxyURL <> "" Then
            If Left(my_ProxyURL, 7).ToUpper <> "HTTP://" Then my_ProxyURL = "http://" & my_ProxyURL
        End If
        WEB_Proxy_Config.ProxyAddress = my_ProxyURL
        WEB_Proxy_Config.ProxyUser = my_ProxyUser
        WEB_Proxy_Config.ProxyPassword = my_ProxyPassword

        Application.DoEvents()

    End Function

    ''' <summary>
    ''' Builds a WebProxy from WEB_Proxy_Config and attaches it to the client, with the stored user
    ''' and password as credentials. An address that Uri cannot parse shows a hint to check the
    ''' options and returns False, which makes callers abandon the request with Nothing.
    ''' </summary>
    Private Function WEB_SetProxy(ByRef my_WebClient As WebClient) As Boolean
        Try
            Try
                WEB_Proxy = New WebProxy
                ' The Uri constructor throws on a malformed address, and the inner handler reports
                ' that case apart from other failures.
                WEB_Proxy.Address = New Uri(WEB_Proxy_Config.ProxyAddress)
            Catch ex As Exception
                MessageBox.Show(
                    "Error connecting to proxy [" & WEB_Proxy_Config.ProxyAddress _
                    & "]: " & ex.Message & vbCrLf & vbCrLf _
                    & "Check your firewall / proxy. If you are behind a proxy, configure it in the options window.",
                    PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End Try

            WEB_Proxy.Credentials = New NetworkCredential(WEB_Proxy_Config.ProxyUser, WEB_Proxy_Config.ProxyPassword)
            my_WebClient.Proxy = WEB_Proxy

            Application.DoEvents()

            Return True

        Catch ex As Exception
            UPDATE_LOG("ERROR [WEB_SetProxy.WebClient] [" & ex.Message & "]", False)
            MessageBox.Show("Error connecting to proxy [" & WEB_Proxy_Config.ProxyAddress & "]: " & ex.Message,
                            PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same steps as the WebClient overload, but for a WebRequest. WEB_Download calls it inside its
    ''' retry loop, so each new request gets its own proxy assignment.
    ''' </summary>
    Private Function WEB_SetProxy(ByRef my_WebClient As WebRequest) As Boolean
        Try
            Try
                WEB_Proxy = New WebProxy
                WEB_Proxy.Address = New Uri(WEB_Proxy_Config.ProxyAddress)
            Catch ex As Exception
                MessageBox.Show(
                    "Error connecting to proxy [" & WEB_Proxy_Config.ProxyAddress _
                    & "]: " & ex.Message & vbCrLf & vbCrLf _
                    & "Check your firewall / proxy. If you are behind a proxy, configure it in the options window.",
                    PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End Try

            WEB_Proxy.Credentials = New NetworkCredential(WEB_Proxy_Config.ProxyUser, WEB_Proxy_Config.ProxyPassword)
            my_WebClient.Proxy = WEB_Proxy

            Application.DoEvents()

            Return True

        Catch ex As Exception
            UPDATE_LOG("ERROR [WEB_SetProxy.WebRequest] [" & ex.Message & "]", False)
            MessageBox.Show("Error connecting to proxy [" & WEB_Proxy_Config.ProxyAddress & "]: " & ex.Message,
                            PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

#End Region

#Region "DOWNLOAD"
    ''' <summary>
    ''' Request timeout in seconds. WEB_Download multiplies it by 1000 because WebRequest.Timeout is
    ''' in milliseconds.
    ''' </summary>
    Public WEB_Timeout As Integer = 10

    ''' <summary>
    ''' Reset at the start of WEB_Download and WEB_Get, and set when the caught exception message
    ''' contains "404". This lets callers tell a missing resource from other failures after a
    ''' Nothing return.
    ''' </summary>
    Public WEB_Error_404 As Boolean = False

    ''' <summary>
    ''' With a save path, streams the response to a file in 5000-byte chunks and returns the
    ''' one-byte array {0} as a success marker, not the content. Without a save path, returns the
    ''' whole body from WebClient.DownloadData. Any failure returns Nothing after logging and, if
    ''' my_ShowError is set, a message box.
    ''' </summary>
    Public Function WEB_Download(
        ByVal my_URL As String,
        Optional ByVal my_SavePATH As String = "",
        Optional ByVal my_UseFilenameUrl As Boolean = False,
        Optional ByRef my_ProgressBar As ProgressBar = Nothing,
        Optional ByVal my_ShowError As Boolean = True,
        Optional ByVal my_StandardTimeout As Boolean = False) As Byte()

        Dim my_ReceiveStream As Stream = Nothing
        Dim my_WriterStream As BinaryWriter = Nothing
        Try
            Dim my_FileBytes() As Byte = Nothing
            Dim my_NULL() As Byte = {0}

            Application.DoEvents()

            WEB_Error_404 = False

            If my_SavePATH <> "" Then

                If my_UseFilenameUrl Then
                    If Not my_SavePATH.EndsWith("\") Then my_SavePATH = my_SavePATH & "\"
                    my_SavePATH = my_SavePATH & my_URL.Substring(my_URL.LastIndexOf("/") + 1)
                End If

                If Not my_ProgressBar Is Nothing Then
                    my_ProgressBar.Value = 0
                    my_ProgressBar.Visible = True
                    my_ProgressBar.BringToFront()
                End If

                Dim my_WebRequest As WebRequest = Nothing
                Dim my_WebResponse As WebResponse = Nothing
                Dim my_Tries As Integer = 0

                ' The first failed attempt is retried once. A second failure, or any failure when
                ' my_StandardTimeout is set, is rethrown to the outer handler.
                While True
                    Try
                        my_Tries += 1
                        my_WebResponse = Nothing
                        my_WebRequest = Nothing

                        my_WebRequest = WebRequest.Create(my_URL)

                        If my_StandardTimeout Then
                            ' The standard timeout is a fixed 5 seconds and, by the catch below,
                            ' allows no retry.
                            my_WebRequest.Timeout = 5000
                        Else
                            my_WebRequest.Timeout = WEB_Timeout * 1000
                        End If

                        If WEB_Proxy_Config.ProxyAddress <> "" Then
                            ' A proxy that cannot be configured ends the download with Nothing
                            ' before any stream is opened.
                            If Not WEB_SetProxy(my_WebRequest) Then Return Nothing
                        End If

                        my_WebResponse = my_WebRequest.GetResponse

                        Exit While

                    Catch ex As Exception
                        Application.DoEvents()
                        If my_Tries > 1 Or my_StandardTimeout Then Throw New Exception(ex.Message)
                    End Try
                End While

                '###############################################################
                '### READ FILE
                Dim my_FileSize As Long = my_WebResponse.ContentLength
                Dim my_BytesRead As Long = 0
                Dim my_PercRead As Double = 0
                Application.DoEvents()

                my_ReceiveStream = my_WebResponse.GetResponseStream()
                Dim my_Reader As New BinaryReader(my_ReceiveStream)

                Application.DoEvents()

                my_WriterStream = New BinaryWriter(File.Create(my_SavePATH))

                ' Seeds the loop condition with the non-empty sentinel so the first read runs.
                ' ReadBytes returns an empty array at end of stream, which ends the loop.
                my_FileBytes = my_NULL

                While (Not my_FileBytes.Length = 0)
                    my_FileBytes = my_Reader.ReadBytes(5000)
                    If my_FileBytes.Length = 0 Then Exit While

                    If Not my_ProgressBar Is Nothing Then
                        Try
                            my_BytesRead += my_FileBytes.Length
                            ' For example, 12000 bytes read of 48000 gives Floor(1200000 / 48000)
                            ' = 25. When ContentLength is -1 (unknown), the percentage is
                            ' negative, setting Value throws, and the catch pins the bar at 100. A
                            ' zero length divides to infinity and is capped at 100.
                            my_PercRead = Math.Floor((my_BytesRead * 100) / my_FileSize)
                            If my_PercRead > 100 Then my_PercRead = 100
                            my_ProgressBar.Value = CInt(my_PercRead)

                        Catch ex As Exception
                            my_ProgressBar.Value = 100
                        End Try
                    End If

                    my_WriterStream.Write(my_FileBytes)
                    Application.DoEvents()
                End While

                If Not my_ProgressBar Is Nothing Then
                    my_ProgressBar.Value = 100
                    Application.DoEvents()
                End If

                my_ReceiveStream.Close()
                my_WriterStream.Close()

                If Not my_ProgressBar Is Nothing Then my_ProgressBar.Visible = False

                ' On the file path, success returns the sentinel, not the downloaded bytes.
                Return my_NULL

            Else
                Dim my_WebClient As New WebClient
                If WEB_Proxy_Config.ProxyAddress <> "" Then
                    If Not WEB_SetProxy(my_WebClient) Then Return Nothing
                End If
                my_FileBytes = my_WebClient.DownloadData(my_URL)

                Return my_FileBytes
            End If

        Catch ex As Exception
            Dim my_ERROR As String

            ' Every occurrence of PRG_APIKEY in the message and the URL is replaced with
            ' "<APIKEY>" before anything is logged or shown.
            my_ERROR = Replace(ex.Message, PRG_APIKEY, "<APIKEY>")
            my_URL = Replace(my_URL, PRG_APIKEY, "<APIKEY>")

            UPDATE_LOG("ERROR [WEB_Download] [" & my_ERROR & "]", False)
            ' The file being written and the response are released.
            If Not my_WriterStream Is Nothing Then my_WriterStream.Close()
            If Not my_ReceiveStream Is Nothing Then my_ReceiveStream.Close()

            ' 404 detection is a substring test on the unmasked message, so any error text
            ' containing "404" sets the flag.
            If InStr(ex.Message, "404") > 0 Then
                WEB_Error_404 = True
                If my_ShowError Then MessageBox.Show("Error [" & my_URL & "] not found (404)",
                                                     PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Error)

            Else
                If my_ShowError Then MessageBox.Show(
                    "Error connecting to [" & my_URL & "] - error details:" & vbCrLf & vbCrLf _
                    & my_ERROR & vbCrLf & vbCrLf _
                    & "Check your firewall / proxy.", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            If Not my_ProgressBar Is Nothing Then my_ProgressBar.Visible = False
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Downloads the URL through WebClient and decodes the bytes as UTF-8. Returns Nothing on any
    ''' failure, with the same key masking, logging, 404 flag and optional message box as
    ''' WEB_Download.
    ''' </summary>
    Public Function WEB_Get(ByVal my_URL As String, Optional my_ShowError As Boolean = True) As String
        Try
            Dim my_WebClient As New WebClient

            Application.DoEvents()

            If WEB_Proxy_Config.ProxyAddress <> "" Then
                If Not WEB_SetProxy(my_WebClient) Then Return Nothing
            End If

            WEB_Error_404 = False

            Return Encoding.UTF8.GetString(my_WebClient.DownloadData(my_URL))

        Catch ex As Exception
            Dim my_ERROR As String

            my_ERROR = Replace(ex.Message, PRG_APIKEY, "<APIKEY>")
            my_URL = Replace(my_URL, PRG_APIKEY, "<APIKEY>")

            UPDATE_LOG("ERROR [WEB_Get] [" & my_ERROR & "]", False)

            If InStr(ex.Message, "404") > 0 Then
                WEB_Error_404 = True
                If my_ShowError Then MessageBox.Show("Error [" & my_URL & "] not found (404)", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Error)

            Else
                If my_ShowError Then MessageBox.Show("Error connecting to [" & my_URL & "] - error details:" & vbCrLf & vbCrLf _
                                                     & my_ERROR & vbCrLf & vbCrLf _
                                                     & "Check your firewall / proxy.", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Parses the text from WEB_Get as XML into a new DataSet. Returns Nothing when the download
    ''' failed, the text is empty, or ReadXml throws. In the last case only the log records it,
    ''' while download errors were already handled by WEB_Get.
    ''' </summary>
    Public Function WEB_GetDS(ByVal my_URL As String, Optional my_ShowError As Boolean = True) As DataSet
        Try
            Dim my_DS As New DataSet
            Dim my_XMLString As String = WEB_Get(my_URL, my_ShowError)
            If my_XMLString Is Nothing Then Return Nothing

            Dim my_XMLReader As XmlReader = XmlReader.Create(New System.IO.StringReader(my_XMLString))

            If my_XMLString <> "" Then
                my_DS.ReadXml(my_XMLReader)
                Return my_DS
            Else
                Return Nothing
            End If
        Catch ex As Exception
            Dim my_ERROR As String
            my_ERROR = Replace(ex.Message, PRG_APIKEY, "<APIKEY>")
            UPDATE_LOG("ERROR [WEB_GetDS] [" & my_ERROR & "]", False)
            Return Nothing
        End Try
    End Function

#End Region

#Region "CHECK UPDATES"

    Public WEB_Site_URL As String = "http://www.fennomex.com"
    Public WEB_Facebook_URL As String = "https://www.facebook.com/pages/FennoMex/193944033986374?sk=wall"
    Public WEB_Twitter_URL As String = "http://www.twitter.com/evdatec"

    Public WEB_ZIP_URL As String = ""
    Public WEB_Site_DATA As String = ""
    Public WEB_Site_Updates As String = "http://www.fennomex.com/data/" & PRG_KEY_DataFile
    Public WEB_Site_Stats As String = "http://www.fennomex.com/googlestats.aspx"

    ''' <summary>
    ''' Builds the stats query value from the program name without spaces, then "CL" when
    ''' DAT_Command is set, an underscore and the version, then ".D" when PRG_Donate is set. For
    ''' example, name "My App", version "1.2" and both flags set give "?source=MyAppCL_1.2.D".
    ''' </summary>
    Public Function WEB_Generate_StatsURL() As String
        Dim my_Def As String = ""
        If DAT_Command Then my_Def = "CL"
        Dim my_Source As String = PRG_Name.Replace(" ", "") & my_Def & "_" & PRG_Version
        If PRG_Donate Then my_Source = my_Source & ".D"

        Return WEB_Site_Stats & "?source=" & my_Source
    End Function

    ''' <summary>
    ''' Fetches the update data file, from a local server in DEBUG_MODE, and stores it in
    ''' WEB_Site_DATA only if it contains "#MPS_DATA". Returns False when the download fails or the
    ''' marker is missing, and leaves any earlier WEB_Site_DATA untouched. An exception also yields
    ''' the default False.
    ''' </summary>
    Private Function WEB_InitDATA() As Boolean

        Try
            Dim my_URL As String = ""
            Dim my_File_DATA As String = ""

            If DEBUG_MODE Then
                my_URL = "http://localhost:1958/data/" & PRG_KEY_DataFile
            Else
                my_URL = WEB_Site_Updates
            End If

            ' my_ShowError is False, so a failed download shows no box here. WEB_CheckUpdate shows
            ' its own message unless silenced.
            my_File_DATA = WEB_Get(my_URL, False)
            If my_File_DATA Is Nothing Then Return False

            If InStr(my_File_DATA, "#MPS_DATA") > 0 Then
                WEB_Site_DATA = my_File_DATA
                Return True
            End If
            Return False

        Catch ex As Exception
            UPDATE_LOG("ERROR [WEB_InitDATA] [" & ex.Message & "]", False)
        End Try
    End Function

    Public WEB_MD5_URL As String = WEB_Site_Updates

    ''' <summary>
    ''' Refreshes WEB_Site_DATA, reads the ZIP URL and the latest version that follow their keys,
    ''' and opens the download form when the version differs from PRG_Version. Returns False only
    ''' when the data cannot be fetched or an exception occurs. my_Silence suppresses the message
    ''' boxes but not the download form.
    ''' </summary>
    Public Function WEB_CheckUpdate(
        Optional ByVal my_Silence As Boolean = False,
        Optional ByRef my_NotifyIcon As NotifyIcon = Nothing) As Boolean

        Try
            Dim my_last_Version As String = ""
            Dim my_last_ZIP As String = ""

            If Not my_NotifyIcon Is Nothing Then
                my_NotifyIcon.BalloonTipTitle = "Checking for new versions..."
                my_NotifyIcon.BalloonTipIcon = ToolTipIcon.Info
                my_NotifyIcon.BalloonTipText = " "
                my_NotifyIcon.ShowBalloonTip(2000)
            End If

            Dim my_InitOK As Boolean = WEB_InitDATA()

            If Not my_NotifyIcon Is Nothing Then
                my_NotifyIcon.Visible = False
                my_NotifyIcon.Visible = True
            End If

            If Not my_InitOK Then
                If Not my_Silence Then MessageBox.Show("Cannot contact website. Check your firewall/proxy.", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            If WEB_Site_DATA <> "" Then
                If InStr(WEB_Site_DATA, PRG_KEY_ZIPURL) > 0 Then
                    ' Each value runs from just after its key to the next "#", e.g. the version
                    ' key followed by "2.1#..." yields "2.1". With no "#" after the key, Left gets
                    ' -1 and throws, so the method returns False through the catch.
                    my_last_ZIP = Mid(WEB_Site_DATA, InStr(WEB_Site_DATA, PRG_KEY_ZIPURL) + PRG_KEY_ZIPURL.Length)
                    my_last_ZIP = Left(my_last_ZIP, InStr(my_last_ZIP, "#") - 1)
                    ' WEB_ZIP_URL keeps its previous value when the key is absent.
                    WEB_ZIP_URL = my_last_ZIP
                End If

                If InStr(WEB_Site_DATA, PRG_KEY_Version) > 0 Then
                    my_last_Version = Mid(WEB_Site_DATA, InStr(WEB_Site_DATA, PRG_KEY_Version) + PRG_KEY_Version.Length)
                    my_last_Version = Left(my_last_Version, InStr(my_last_Version, "#") - 1)

                    ' This is a plain string inequality, so any different version text, older or
                    ' newer, opens the download form.
                    If my_last_Version <> PRG_Version Then
                        '##################################################################
                        Form_VerDwl.showVerDwl(my_last_Version)
                        Return True
                        '##################################################################
                    Else
                        If Not my_Silence Then MessageBox.Show("You have the latest version!", PRG_Name, MessageBoxButtons.OK)
                        Return True
                    End If
                End If
            End If
            Application.DoEvents()
            Return True

        Catch ex As Exception
            If Not my_NotifyIcon Is Nothing Then
                my_NotifyIcon.Visible = False
                my_NotifyIcon.Visible = True
            End If
            UPDATE_LOG("ERROR [WEB_CheckUpdate] [" & ex.Message & "]", False)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Hashes the running executable with MD5, Base64-encodes the hash and compares it with the
    ''' hash published for the current version. A hash equal to the one cached under "MD5_EXE" in
    ''' the config returns True without any download. If the data file or the entry for this version
    ''' is unavailable, the check passes. A mismatch asks the user to visit the site and returns
    ''' False, and an exception returns the default False.
    ''' </summary>
    Public Function WEB_Verify_MD5_EXE() As Boolean

        Try
            Dim RSP As New MD5CryptoServiceProvider()
            Dim my_Exe As New FileStream(Application.ExecutablePath, FileMode.Open, FileAccess.Read)
            Dim my_MD5_code As String = Convert.ToBase64String(RSP.ComputeHash(my_Exe))

            Dim my_WEB_MD5 As String = ""
            ' The tag includes PRG_Version, so only the entry for the running version is read: the
            ' key, the version and a colon, followed by the hash up to "#".
            Dim my_MD5StartTag As String = PRG_KEY_MD5 & PRG_Version & ":"
            my_Exe.Close()

            my_WEB_MD5 = Config_Read("MD5_EXE", "")
            If my_WEB_MD5 <> "" Then
                If my_WEB_MD5 = my_MD5_code Then Return True
            End If

            ' Reuses data already fetched by WEB_CheckUpdate when present. Otherwise it fetches
            ' the data and ignores the result, because the emptiness test below covers a failed
            ' fetch.
            If WEB_Site_DATA = "" Then WEB_InitDATA()

            If WEB_Site_DATA <> "" Then
                If InStr(WEB_Site_DATA, my_MD5StartTag) > 0 Then
                    my_WEB_MD5 = Mid(WEB_Site_DATA, InStr(WEB_Site_DATA, my_MD5StartTag) + my_MD5StartTag.Length)
                    my_WEB_MD5 = Left(my_WEB_MD5, InStr(my_WEB_MD5, "#") - 1)
                Else
                    Return True
                End If
            Else
                Return True
            End If

            If my_MD5_code = my_WEB_MD5 Then
                ' Caching the matching hash lets later runs of the same executable skip the
                ' network.
                Config_Save("MD5_EXE", my_WEB_MD5, "", False)
                Return True
            Else
                If MessageBox.Show(
                    "Warning: the application executable has been modified." _
                    & vbCrLf & vbCrLf _
                    & "Please make sure you have downloaded it from the official site:" _
                    & vbCrLf & vbCrLf _
                    & WEB_Site_URL _
                    & vbCrLf & vbCrLf _
                    & "Do you want to visit it now?",
                    PRG_Name, MessageBoxButtons.YesNo, MessageBoxIcon.Error) = Windows.Forms.DialogResult.Yes Then
                    Process.Start(WEB_Site_URL)
                End If
                Return False
            End If

        Catch ex As Exception
            UPDATE_LOG("ERROR [WEB_Verify_MD5_EXE] [" & ex.Message & "]", False)
        End Try
    End Function

#End Region

End Module
