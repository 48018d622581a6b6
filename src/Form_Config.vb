''' <summary>
''' Copies the stored options into the dialog's controls when it opens, and writes them back only
''' when Save is clicked. Close discards any edits. Checkbox options are stored as "Y" or "N"
''' through YN. On load, some boxes are checked only by an exact "Y", while backupDB, randomFanart
''' and checkUpdate are checked unless the value is "N", so a missing key leaves those three on.
''' Save trims the language, stores it, copies it into DB_Language, calls init_Proxy, and then
''' closes the form.
''' </summary>
Public Class Form_Config

#Region " FORM ACTIONS "
    Private Sub Form_Config_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = PRG_Name & " - Options"

        ' "en" is used when nothing is stored, and Save applies the same default to a blank entry,
        ' so a saved language is never empty.
        CB_Language.Text = Config_Read("seriesLanguage", "en")

        ' Only an exact "Y" checks this box; a missing key or any other text leaves it unchecked.
        CK_Proxy.Checked = Config_Read("proxy", "") = "Y"
        TB_ProxyAddress.Text = Config_Read("proxyAddress", "")
        TB_ProxyUser.Text = Config_Read("proxyUser", "")
        TB_ProxyPassword.Text = Config_Read("proxyPassword", "")
        CK_AutoEnableProxy.Checked = Config_Read("autoEnableProxy", "") = "Y"

        ' These are on unless they were switched off.
        CK_BackupDB.Checked = Config_Read("backupDB", "") <> "N"
        CK_RandomFanart.Checked = Config_Read("randomFanart", "") <> "N"
        CK_CheckUpdate.Checked = Config_Read("checkUpdate", "") <> "N"

        CK_ForceNetbookRes.Checked = Config_Read("forceNetbookRes", "") = "Y"
        CK_ShowAssemblyVersion.Checked = Config_Read("showAssemblyVersion", "") = "Y"
    End Sub
#End Region

#Region " FORM BUTTONS "
    Private Sub Button_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Save.Click
        CB_Language.Text = Trim(CB_Language.Text)
        If CB_Language.Text = "" Then CB_Language.Text = "en"
        Config_Save("seriesLanguage", CB_Language.Text, "", False)
        DB_Language = CB_Language.Text

        Config_Save("proxy", YN(CK_Proxy.Checked), "", False)
        ' Only the address is trimmed; the user name and password are stored exactly as typed,
        ' including any spaces.
        Config_Save("proxyAddress", Trim(TB_ProxyAddress.Text), "", False)
        Config_Save("proxyUser", TB_ProxyUser.Text, "", False)
        Config_Save("proxyPassword", TB_ProxyPassword.Text, "", False)
        Config_Save("autoEnableProxy", YN(CK_AutoEnableProxy.Checked), "", False)

        Config_Save("backupDB", YN(CK_BackupDB.Checked), "", False)
        Config_Save("randomFanart", YN(CK_RandomFanart.Checked), "", False)
        Config_Save("checkUpdate", YN(CK_CheckUpdate.Checked), "", False)
        Config_Save("forceNetbookRes", YN(CK_ForceNetbookRes.Checked), "", False)
        Config_Save("showAssemblyVersion", YN(CK_ShowAssemblyVersion.Checked), "", False)

        ' The proxy and the language take effect at once.
        init_Proxy()
        Me.Close()
    End Sub

    Private Sub Button_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Close.Click
        Me.Close()
    End Sub
#End Region

    ''' <summary>
    ''' Gives the "Y"/"N" text that Form_Config_Load compares against when it sets the boxes on the
    ''' next opening.
    ''' </summary>
    Private Function YN(ByVal my_Checked As Boolean) As String
        If my_Checked Then Return "Y" Else Return "N"
    End Function

End Class
