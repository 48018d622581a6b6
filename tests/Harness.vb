Imports System.Diagnostics
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Runtime.CompilerServices

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Every test runs twice: in the test runner, InProgram starts this exe again for that one test and
''' waits for it; in that process, the program's folder (this folder, Application.StartupPath) is
''' emptied and the test goes on as the program's user, with fresh settings and the stand-in web
''' server of stubs/ as the program's proxy.
''' </summary>
Public Module Harness

    Private PRV_InProgram As Boolean = False

    ''' <summary>
    ''' In the test runner: runs the calling test in a process of its own and returns False once it
    ''' passed (it throws if it failed or hung). In that process: True, and the test goes on.
    ''' </summary>
    Public Function InProgram(ByVal my_Test As Object, <CallerMemberName> Optional ByVal my_Method As String = "") As Boolean
        If PRV_InProgram Then Return True
        Dim my_Exe As String = New Uri(Assembly.GetExecutingAssembly().CodeBase).LocalPath
        Dim my_Info As New ProcessStartInfo(my_Exe, my_Test.GetType().FullName & " " & my_Method)
        If Type.GetType("Mono.Runtime") IsNot Nothing Then
            my_Info.FileName = "mono"
            my_Info.Arguments = """" & my_Exe & """ " & my_Info.Arguments
        End If
        my_Info.UseShellExecute = False
        my_Info.RedirectStandardOutput = True
        my_Info.RedirectStandardError = True
        my_Info.EnvironmentVariables("MONO_IOMAP") = "all"
        ' Settings of this run only: Mono keeps the user's registry under HOME.
        Dim my_Home As String = Path.Combine(Path.GetTempPath(), "FreeMovieDB.Tests." & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(my_Home)
        my_Info.EnvironmentVariables("HOME") = my_Home
        Using my_Process As Process = Process.Start(my_Info)
            Dim my_Out = my_Process.StandardOutput.ReadToEndAsync()
            Dim my_Err = my_Process.StandardError.ReadToEndAsync()
            If Not my_Process.WaitForExit(120000) Then
                my_Process.Kill()
                Throw New Xunit.Sdk.XunitException("the program hangs")
            End If
            If my_Process.ExitCode <> 0 Then Throw New Xunit.Sdk.XunitException(my_Err.Result & my_Out.Result)
        End Using
        Directory.Delete(my_Home, True)
        Return False
    End Function

    <STAThread>
    Public Sub Main(ByVal my_Args As String())
        PRV_InProgram = True
        Dim my_Type As Type = Assembly.GetExecutingAssembly().GetType(my_Args(0))
        Try
            my_Type.GetMethod(my_Args(1)).Invoke(Activator.CreateInstance(my_Type), Nothing)
        Catch ex As TargetInvocationException
            Console.Error.WriteLine(ex.InnerException.ToString())
            Environment.Exit(1)
        End Try
        Environment.Exit(0)
    End Sub

End Module

''' <summary>
''' The program as its user starts it, in the test's own process: stand-in web server, settings, then
''' the main window. Message boxes are answered as they come (Yes, or OK) and their texts
''' kept in Messages; other dialogs are accepted as they open.
''' </summary>
Public Class TheProgram

    Public ReadOnly Folder As String = Application.StartupPath
    Public ReadOnly Catalogue As XElement = XElement.Load(Path.Combine(Folder, "catalogue.xml"))
    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly Settings As New Dictionary(Of String, String)
    Public Server As StandInServer
    Public Main As Form_Main

    Private WithEvents PRV_Dialogs As New Timer With {.Interval = 50}

    Public Sub New()
        For Each my_Dir As String In {"DB_Data", "BackupDB", "tempData"}
            If Directory.Exists(Path.Combine(Folder, my_Dir)) Then Directory.Delete(Path.Combine(Folder, my_Dir), True)
        Next
        For Each my_File As String In Directory.GetFiles(Folder, "*.log").Concat(Directory.GetFiles(Folder, "FreeMovieDB_*.zip"))
            File.Delete(my_File)
        Next
        Dim my_Port As Integer = FreePort()
        Settings("proxy") = "Y"
        Settings("proxyAddress") = "127.0.0.1:" & my_Port
        Settings("seriesLanguage") = "en"
        Settings("checkUpdate") = "N"
        Server = New StandInServer(my_Port, Path.Combine(Folder, "test-catalogue.xml"))
        PRV_Dialogs.Start()
    End Sub

    ''' <summary>Writes Catalogue and Settings, then opens the main window as the program does.</summary>
    Public Function Start() As Form_Main
        Catalogue.Save(Path.Combine(Folder, "test-catalogue.xml"))
        For Each my_Setting In Settings
            Config_Save(my_Setting.Key, my_Setting.Value, "", False)
        Next
        Server.Start()
        Main = Free_MovieDB.My.MyProject.Forms.Form_Main
        Main.Show()
        Application.DoEvents()
        Return Main
    End Function

    ''' <summary>Closes the main window as its user does, and opens it again.</summary>
    Public Function Restart() As Form_Main
        Main.Close()
        Application.DoEvents()
        Main = Free_MovieDB.My.MyProject.Forms.Form_Main
        Main.Show()
        Application.DoEvents()
        Return Main
    End Function

    ''' <summary>A mouse click on a control, as Windows Forms raises it: Click, then MouseClick.</summary>
    Public Shared Sub Click(ByVal my_Control As Control, Optional ByVal my_Button As MouseButtons = MouseButtons.Left)
        Dim my_Args As New MouseEventArgs(my_Button, 1, 2, 2, 0)
        Raise(my_Control, "OnClick", my_Args)
        If Not my_Control.IsDisposed Then Raise(my_Control, "OnMouseClick", my_Args)
    End Sub

    Public Shared Sub PressEnter(ByVal my_Control As Control)
        Raise(my_Control, "OnKeyUp", New KeyEventArgs(Keys.Enter))
    End Sub

    Public Shared Sub Raise(ByVal my_Control As Object, ByVal my_Method As String, ByVal my_Args As EventArgs)
        my_Control.GetType().GetMethods(BindingFlags.NonPublic Or BindingFlags.Instance).First(Function(m) m.Name = my_Method And m.GetParameters().Length = 1).Invoke(my_Control, {my_Args})
        Application.DoEvents()
    End Sub

    ''' <summary>Searches the online database from the search tab and adds the found movie with that id.</summary>
    Public Sub AddMovie(ByVal my_Title As String, ByVal my_ID As String, ByVal my_Category As String)
        Main.TB_SearchMovie.Text = my_Title
        Click(Main.PB_GetData)
        For Each my_Item As ListViewItem In Main.ListView_SearchMovie.Items
            my_Item.Selected = my_Item.Text = my_ID
        Next
        Main.CB_Category.Text = my_Category
        Main.Button_Add_Movie.PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>Selects the movie in the tree, as a click on it does.</summary>
    Public Sub SelectMovie(ByVal my_ID As String)
        Main.TreeView_TV.SelectedNode = MovieNode(my_ID)
        Application.DoEvents()
    End Sub

    ''' <summary>Selects an actor in the cast of the selected movie, on its tab.</summary>
    Public Sub SelectActor(ByVal my_Index As Integer)
        ShowTab(Main.TabPage_Cast)
        Main.ListView_Cast.Items(my_Index).Selected = True
        Application.DoEvents()
    End Sub

    ''' <summary>A right click on the movie in the tree, which opens its menu.</summary>
    Public Sub RightClickMovie(ByVal my_ID As String)
        Raise(Main.TreeView_TV, "OnNodeMouseClick", New TreeNodeMouseClickEventArgs(MovieNode(my_ID), MouseButtons.Right, 1, 0, 0))
    End Sub

    Public Shared Sub ShowTab(ByVal my_Tab As TabPage)
        CType(my_Tab.Parent, TabControl).SelectedTab = my_Tab
        Application.DoEvents()
    End Sub

    Public Function MovieNode(ByVal my_ID As String) As TreeNode
        Return Main.TreeView_TV.Nodes.Find(my_ID, True).FirstOrDefault()
    End Function

    ''' <summary>The movies file as the program wrote it: id and category of each movie.</summary>
    Public Function SavedMovies() As Dictionary(Of String, String)
        Return XElement.Load(Path.Combine(Folder, "DB_Data", "MoviesDB.xml")).<movies>.Where(Function(m) m.<id>.Value <> "[INTERNAL_USE]").ToDictionary(Function(m) m.<id>.Value, Function(m) m.<category>.Value)
    End Function

    Private Sub PRV_Dialogs_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles PRV_Dialogs.Tick
        For Each my_Form As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If my_Form.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(my_Form.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(my_Form)))
                Dim my_Buttons = CType(my_Form.GetType().GetField("msgbox_buttons", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(my_Form), MessageBoxButtons)
                If my_Buttons = MessageBoxButtons.YesNo Then
                    my_Form.DialogResult = DialogResult.Yes
                Else
                    my_Form.DialogResult = DialogResult.OK
                End If
            ElseIf my_Form.Modal And my_Form.AcceptButton IsNot Nothing Then
                my_Form.AcceptButton.PerformClick()
            End If
        Next
    End Sub

    Private Shared Function FreePort() As Integer
        Dim my_Listener As New TcpListener(IPAddress.Loopback, 0)
        my_Listener.Start()
        FreePort = CType(my_Listener.LocalEndpoint, IPEndPoint).Port
        my_Listener.Stop()
    End Function

End Class
