Imports System.IO
Imports Microsoft.Win32

Module Module_Functions

#Region "--- DECLARATIONS ---"

    Public Const PRG_Name As String = "Free MovieDB"
    Public PRG_Version As String = "0.00b"
    Public PRG_Copyright As String = "Copyright (C) the Free MovieDB authors"
    ' Credits of the icons (About box): the icons are blank placeholders
    Public PRG_Icon0 As String = "Icons: placeholders"
    Public PRG_Icon1 As String = ""
    Public PRG_Icon2 As String = ""
    Public PRG_IconUrl0 As String = "http://www.fennomex.com"
    Public PRG_IconUrl1 As String = "http://www.fennomex.com"
    Public PRG_IconUrl2 As String = "http://www.fennomex.com"
    Public PRG_PayPal_Logo As Boolean = True                    'The main window shows the DONATE logo

    ' Update data file on the site, and the tags read from it (each value runs to the next "#")
    Public Const PRG_KEY_DataFile As String = "freemoviedb-upd.txt"
    Public Const PRG_KEY_Version As String = "#version:"
    Public Const PRG_KEY_ZIPURL As String = "#zip:"
    Public Const PRG_KEY_MD5 As String = "#md5-"

    Public PRG_Loading As Boolean = True                        'Until Form_Main has loaded
    Public PRG_AdminRights As Boolean = False                   'The program folder can be written
    Public PRG_NetbookMode As Boolean = False
    Public PRG_UseSkin As Boolean = False
    Public PRG_Exit As Boolean = False
    Public DEV_Youtube As Boolean = False
    Public DAT_Command As Boolean = False
    Public DEBUG_MODE As Boolean = False

    Public DAT_Path As String = ""                              'Program folder, ending in "\"
    Public DAT_PathTemp As String = ""                          'Temporary downloads

    Private Const PRV_ConfigKey As String = "HKEY_CURRENT_USER\Software\" & PRG_Name
    Private Const PRV_LogFile As String = "FreeMovieDB.log"

#End Region

#Region "--- PROGRAM ---"

    Public Sub Init_PRG_Data()
        DAT_Path = Application.StartupPath
        If Not DAT_Path.EndsWith("\") Then DAT_Path &= "\"
    End Sub

    ''' <summary>
    ''' The database, the backups and the downloads live in the program folder, so it must be
    ''' writable.
    ''' </summary>
    Public Sub Admin_Rights_Check()
        Try
            File.WriteAllText(DAT_Path & "rights.tmp", "")
            File.Delete(DAT_Path & "rights.tmp")
            PRG_AdminRights = True
        Catch ex As Exception
            PRG_AdminRights = False
            MessageBox.Show(PRG_Name & " cannot write in its folder [" & DAT_Path & "]: " & ex.Message & vbNewLine & vbNewLine & _
                            "The database, its backups and the downloads are kept there. Run the program from a folder you can write to, or as administrator.", _
                            PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Public Sub Update_LOG(ByVal my_Message As String, Optional ByVal my_Show As Boolean = False)
        Try
            File.AppendAllText(DAT_Path & PRV_LogFile, Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & my_Message & vbNewLine)
            If my_Show Then MessageBox.Show(my_Message, PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
        End Try
    End Sub

    Public Function get_TempDir() As String
        If Not Directory.Exists(DAT_PathTemp) Then Directory.CreateDirectory(DAT_PathTemp)
        Return DAT_PathTemp
    End Function

    Public Function get_DirectorySize(ByVal my_Path As String) As Double
        Dim my_Size As Double = 0
        For Each my_File As String In Directory.GetFiles(my_Path, "*", SearchOption.AllDirectories)
            my_Size += New FileInfo(my_File).Length
        Next
        Return my_Size
    End Function

    ''' <summary>
    ''' my_Data is a PictureBox (its image is copied), an Image, or a text. The clipboard may be held
    ''' by another program, so the copy is tried up to my_Retries times.
    ''' </summary>
    Public Function CopyToClipboard(ByVal my_Data As Object, ByVal my_Owner As Form, ByVal my_Retries As Integer) As Boolean
        For my_Try As Integer = 1 To my_Retries
            Try
                If TypeOf my_Data Is PictureBox Then
                    Clipboard.SetImage(my_Data.Image)
                ElseIf TypeOf my_Data Is Image Then
                    Clipboard.SetImage(my_Data)
                Else
                    Clipboard.SetText(my_Data)
                End If
                Return True
            Catch ex As Exception
                Threading.Thread.Sleep(100)
                Application.DoEvents()
            End Try
        Next
        MessageBox.Show(my_Owner, "Cannot copy to the clipboard, it is in use by another program.", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Return False
    End Function

#End Region

#Region "--- CONFIG ---"

    Public Function Config_Read(ByVal my_Key As String, ByVal my_Default As String) As String
        Dim my_Value As Object = Registry.GetValue(PRV_ConfigKey, my_Key, my_Default)
        If my_Value Is Nothing Then Return my_Default
        Return my_Value.ToString
    End Function

    ''' <summary>
    ''' my_SubKey ("" for none) is a key below the program's one; my_Delete removes the value.
    ''' </summary>
    Public Sub Config_Save(ByVal my_Key As String, ByVal my_Value As String, ByVal my_SubKey As String, ByVal my_Delete As Boolean)
        Dim my_RegKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\" & PRG_Name & If(my_SubKey = "", "", "\" & my_SubKey))
        If my_Delete Then my_RegKey.DeleteValue(my_Key, False) Else my_RegKey.SetValue(my_Key, my_Value)
        my_RegKey.Close()
    End Sub

    ''' <summary>
    ''' Hands the proxy of the options window to the downloads; with the proxy off they go direct.
    ''' </summary>
    Public Sub init_Proxy()
        If Config_Read("proxy", "N") = "Y" Then
            WEB_InitProxy(Config_Read("proxyAddress", ""), Config_Read("proxyUser", ""), Config_Read("proxyPassword", ""))
        Else
            WEB_InitProxy("", "", "")
        End If
    End Sub

#End Region

End Module
