' STAND-IN, not part of Free MovieDB: a small web server that answers for the hosts the program
' calls and that can't be reached here (the TMDb 2.1 API and its image hosts, the program's site,
' YouTube thumbnails and the donation check). It works as an HTTP proxy: the program reaches it
' through its own proxy setting (Options window: proxy on, 127.0.0.1 and the port given here).
' Every answer is computed from the request and from the catalogue file (catalogue.xml).
'
'   mono FreeMovieDB.StandIn.exe <port> [catalogue.xml]
Imports System.IO
Imports System.IO.Compression
Imports System.Net
Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Answers each HTTP request that reaches the listener as a proxy, reading its raw URL as an
''' absolute URI and choosing the body in Answer by host and path. The catalogue file is loaded
''' again for every request, so a file rewritten while the server runs shows up in the next answer.
''' OnRequest asks for the next request before it answers, records each URL in Requests under a
''' lock, and turns any exception from Answer into status 500 with the exception's message. Picture
''' URLs get a plain filled image whose size depends only on the kind and size in the file name,
''' where the real image hosts serve actual pictures.
''' </summary>
Public Class StandInServer

    ''' <summary>The absolute URLs asked for, oldest first.</summary>
    Public ReadOnly Requests As New List(Of String)

    Private ReadOnly PRV_Listener As New HttpListener
    Private ReadOnly PRV_Catalogue As String

    Public Sub New(ByVal my_Port As Integer, ByVal my_Catalogue As String)
        PRV_Catalogue = my_Catalogue
        PRV_Listener.Prefixes.Add("http://*:" & my_Port & "/")
    End Sub

    Public Sub Start()
        PRV_Listener.Start()
        PRV_Listener.BeginGetContext(AddressOf OnRequest, Nothing)
    End Sub

    Public Sub [Stop]()
        PRV_Listener.Close()
    End Sub

    Private Sub OnRequest(ByVal my_Result As IAsyncResult)
        Dim my_Context As HttpListenerContext
        Try
            my_Context = PRV_Listener.EndGetContext(my_Result)
            PRV_Listener.BeginGetContext(AddressOf OnRequest, Nothing)
        Catch ex As Exception
            Return ' closed
        End Try
        Dim my_Status As Integer = 200
        Dim my_Body As Byte()
        Dim my_Url As New Uri(my_Context.Request.RawUrl)
        SyncLock Requests
            Requests.Add(my_Url.AbsoluteUri)
        End SyncLock
        Try
            my_Body = Answer(my_Url, my_Status)
        Catch ex As Exception
            my_Status = 500
            my_Body = Encoding.UTF8.GetBytes(ex.Message)
        End Try
        Console.WriteLine(my_Status & " " & my_Url.AbsoluteUri)
        Try
            my_Context.Response.StatusCode = my_Status
            my_Context.Response.ContentLength64 = my_Body.Length
            my_Context.Response.OutputStream.Write(my_Body, 0, my_Body.Length)
            my_Context.Response.Close()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>The body for one URL, by host and path; my_Status is set for anything but 200.</summary>
    Public Function Answer(ByVal my_Url As Uri, ByRef my_Status As Integer) As Byte()
        Dim my_Path As String = Uri.UnescapeDataString(my_Url.AbsolutePath)
        Dim my_Parts As String() = my_Path.Trim("/"c).Split("/"c)
        Dim my_Data As XElement = XElement.Load(PRV_Catalogue)

        If my_Url.Host = "api.themoviedb.org" Then
            If my_Parts.Length = 1 Then Return Text("TMDb API 2.1")
            ' 2.1/<method>/<language>/xml/<key>/<argument>
            Dim my_Argument As String = String.Join("/", my_Parts.Skip(5))
            Dim my_Answer As XElement = Nothing
            Select Case my_Parts(1)
                Case "Movie.search"
                    my_Answer = <movies><%= From m In my_Data.<movie> Where m.@name.IndexOf(my_Argument, StringComparison.OrdinalIgnoreCase) >= 0
                                            Select <movie><name><%= m.@name %></name><id><%= m.@id %></id><released><%= m.@released %></released>
                                                       <overview><%= m.<overview>.Value %></overview>
                                                       <images><%= Images(m, "poster", m.@posters, 1) %></images></movie> %></movies>
                Case "Movie.getInfo"
                    Dim my_Movie As XElement = my_Data.<movie>.FirstOrDefault(Function(m) m.@id = my_Argument)
                    If my_Movie IsNot Nothing Then my_Answer = <movies><%= Movie(my_Data, my_Movie) %></movies>
                Case "Person.getInfo"
                    Dim my_Person As XElement = my_Data.<person>.FirstOrDefault(Function(p) p.@id = my_Argument)
                    If my_Person IsNot Nothing Then my_Answer = <people><%= Person(my_Data, my_Person) %></people>
            End Select
            If my_Answer Is Nothing Then Return NotFound(my_Status)
            Return Text(<OpenSearchDescription><%= my_Answer %></OpenSearchDescription>.ToString())
        End If

        Dim my_Name As String = my_Parts(my_Parts.Length - 1)
        If my_Name.EndsWith(".jpg") Or my_Name.EndsWith(".png") Then
            If my_Url.Host.EndsWith("ytimg.com") Then Return Picture(120, 90, my_Name)
            ' /<kind>/<id>-<size>.jpg, as Images names them
            Dim my_Size As String = Path.GetFileNameWithoutExtension(my_Name)
            my_Size = my_Size.Substring(my_Size.LastIndexOf("-"c) + 1)
            Select Case my_Parts(0) & "/" & my_Size
                Case "poster/original" : Return Picture(500, 750, my_Name)
                Case "poster/thumb" : Return Picture(92, 138, my_Name)
                Case "backdrop/original" : Return Picture(1280, 720, my_Name)
                Case "backdrop/thumb" : Return Picture(300, 169, my_Name)
                Case "profile/original" : Return Picture(300, 450, my_Name)
                Case "profile/thumb" : Return Picture(45, 68, my_Name)
            End Select
            Return NotFound(my_Status)
        End If

        Dim my_Version As String = my_Data.<program>.@version
        Select Case my_Name
            Case "freemoviedb-data.txt"
                Return Text("#last-upd:" & Hash(Bloopers(my_Data)) & "#")
            Case "freemoviedb-data.zip"
                Return Zip("Bloopers.txt", Bloopers(my_Data))
            Case "freemoviedb-upd.txt"
                Return Text("#MPS_DATA#" & vbLf & "#version:" & my_Version & "#" & vbLf & "#zip:http://" & my_Url.Host & "/data/FreeMovieDB_" & my_Version & ".zip#" & vbLf)
            Case "FreeMovieDB_" & my_Version & ".zip"
                Return Zip("FreeMovieDB " & my_Version & ".txt", "Free MovieDB " & my_Version)
            Case "donateck.aspx"
                ' Billing stand-in: no donation is ever found.
                Return Text("#MPS.DCK.NONE#")
        End Select
        Return NotFound(my_Status)
    End Function

    Private Function Movie(ByVal my_Data As XElement, ByVal m As XElement) As XElement
        Return <movie>
                   <name><%= m.@name %></name>
                   <id><%= m.@id %></id>
                   <released><%= m.@released %></released>
                   <runtime><%= m.@runtime %></runtime>
                   <tagline><%= m.@tagline %></tagline>
                   <trailer><%= If(m.@trailer = "", "", "http://www.youtube.com/watch?v=" & m.@trailer) %></trailer>
                   <budget><%= m.@budget %></budget>
                   <revenue><%= m.@revenue %></revenue>
                   <rating><%= CDbl(Val(m.@rating)).ToString("0.0", Globalization.CultureInfo.InvariantCulture) %></rating>
                   <votes><%= m.@votes %></votes>
                   <certification><%= m.@certification %></certification>
                   <overview><%= m.<overview>.Value %></overview>
                   <categories><%= From g In m.<genre> Select <category type="genre" name=<%= g.Value %>/> %></categories>
                   <studios><%= From s In m.<studio> Select <studio name=<%= s.Value %>/> %></studios>
                   <countries><%= From c In m.<country> Select <country name=<%= c.Value %>/> %></countries>
                   <languages_spoken><%= From l In m.<language> Select <language_spoken name=<%= l.Value %>/> %></languages_spoken>
                   <cast><%= From c In m.<cast> Let p = my_Data.<person>.First(Function(x) x.@id = c.@person)
                             Select <person name=<%= p.@name %> id=<%= p.@id %> job=<%= c.@job %> department=<%= c.@department %> character=<%= c.@character %>/> %></cast>
                   <images><%= Images(m, "poster", m.@posters, 0) %><%= Images(m, "backdrop", m.@backdrops, 0) %></images>
               </movie>
    End Function

    Private Function Person(ByVal my_Data As XElement, ByVal p As XElement) As XElement
        Return <person>
                   <name><%= p.@name %></name>
                   <id><%= p.@id %></id>
                   <birthday><%= p.@birthday %></birthday>
                   <birthplace><%= p.@birthplace %></birthplace>
                   <biography><%= p.<biography>.Value %></biography>
                   <images><%= Images(p, "profile", p.@profiles, 0) %></images>
                   <filmography><%= From m In my_Data.<movie>, c In m.<cast> Where c.@person = p.@id
                                    Select <movie name=<%= m.@name %> id=<%= m.@id %> job=<%= c.@job %> department=<%= c.@department %>
                                               character=<%= c.@character %> release=<%= m.@released %>/> %></filmography>
               </person>
    End Function

    ''' <summary>my_Count images of one kind, each in size original and thumb (only the first my_Limit, if set).</summary>
    Private Function Images(ByVal my_Owner As XElement, ByVal my_Kind As String, ByVal my_Count As String, ByVal my_Limit As Integer) As IEnumerable(Of XElement)
        Dim my_Total As Integer = CInt(Val(my_Count))
        If my_Limit > 0 Then my_Total = Math.Min(my_Total, my_Limit)
        Return From i In Enumerable.Range(1, my_Total), s In {"original", "thumb"}
               Let id = my_Owner.@id & "-" & my_Kind.Substring(0, 1) & i
               Select <image type=<%= my_Kind %> size=<%= s %> id=<%= id %> url=<%= "http://images.tmdb.example/" & my_Kind & "/" & id & "-" & s & ".jpg" %>/>
    End Function

    ''' <summary>The bloopers list in the format that the program reads.</summary>
    Private Function Bloopers(ByVal my_Data As XElement) As String
        Dim my_Text As New StringBuilder
        my_Text.AppendLine("#freemoviedb.bloopers#")
        my_Text.AppendLine("#freemoviedb.lastupdate#" & my_Data.<bloopers>.@updated)
        For Each v As XElement In my_Data.<bloopers>.<video>
            my_Text.AppendLine(v.@title & "|" & v.@movie & "|" & v.@youtube)
        Next
        Return my_Text.ToString()
    End Function

    Private Function Hash(ByVal my_Text As String) As String
        Dim my_MD5 As Byte() = MD5.Create().ComputeHash(Encoding.UTF8.GetBytes(my_Text))
        Return BitConverter.ToString(my_MD5, 0, 6).Replace("-", "")
    End Function

    Private Function Zip(ByVal my_Entry As String, ByVal my_Text As String) As Byte()
        Dim my_Stream As New MemoryStream
        Using my_Zip As New ZipArchive(my_Stream, ZipArchiveMode.Create, True)
            Using my_Writer As New StreamWriter(my_Zip.CreateEntry(my_Entry).Open())
                my_Writer.Write(my_Text)
            End Using
        End Using
        Return my_Stream.ToArray()
    End Function

    ''' <summary>A blank image of the given size, JPEG or PNG by the file name.</summary>
    Private Function Picture(ByVal my_Width As Integer, ByVal my_Height As Integer, ByVal my_Name As String) As Byte()
        Dim my_Stream As New MemoryStream
        Using my_Image As New Drawing.Bitmap(my_Width, my_Height)
            Using my_Graphics As Drawing.Graphics = Drawing.Graphics.FromImage(my_Image)
                my_Graphics.Clear(Drawing.Color.LightSteelBlue)
            End Using
            my_Image.Save(my_Stream, If(my_Name.EndsWith(".png"), Drawing.Imaging.ImageFormat.Png, Drawing.Imaging.ImageFormat.Jpeg))
        End Using
        Return my_Stream.ToArray()
    End Function

    Private Function Text(ByVal my_Text As String) As Byte()
        Return Encoding.UTF8.GetBytes(my_Text)
    End Function

    Private Function NotFound(ByRef my_Status As Integer) As Byte()
        my_Status = 404
        Return Text("not found")
    End Function

End Class

Module StandIn

    Sub Main(ByVal my_Args As String())
        If my_Args.Length = 0 Then
            Console.WriteLine("usage: FreeMovieDB.StandIn.exe <port> [catalogue.xml]")
            Return
        End If
        Dim my_Catalogue As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "catalogue.xml")
        If my_Args.Length > 1 Then my_Catalogue = my_Args(1)
        Dim my_Server As New StandInServer(CInt(my_Args(0)), my_Catalogue)
        my_Server.Start()
        Console.WriteLine("Stand-in proxy on 127.0.0.1:" & my_Args(0) & ", data from " & my_Catalogue & " - Ctrl+C stops it")
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

End Module
