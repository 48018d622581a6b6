''' <summary>
''' Announces a newer release: showVerDwl fills the installed and offered version labels and shows
''' the form. The download button works in two stages linked by PRV_ZIP_Downloaded. The first click
''' saves the ZIP from WEB_ZIP_URL to DAT_Path. A click after a successful download sets PRG_Exit,
''' names the file, opens DAT_Path, and closes either this form or the main form depending on
''' DAT_Command.
''' </summary>
Public Class Form_VerDwl
    Private PRV_ZIP_Downloaded As Boolean = False

#Region " FORM ACTIONS "
    Private Sub Form_VerDwl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = " " & PRG_Name & " - new version found!"
    End Sub
#End Region

#Region " FORM BUTTONS "
    Private Sub Button_Dwl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Dwl.Click
        ' Disabled while working so a second click cannot start another download; it is re-enabled
        ' at the end on every path.
        Button_Dwl.Enabled = False

        If PRV_ZIP_Downloaded = True Then
            Timer_TM.Enabled = False
            PRG_Exit = True
            ' The file name is the text after the last slash, so a URL ending in /app.zip shows
            ' app.zip.
            MessageBox.Show("To install the new version simply unzip the file: " & _
                       Mid(WEB_ZIP_URL, InStrRev(WEB_ZIP_URL, "/") + 1), _
                       PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Information)

            Process.Start(DAT_Path)

            If DAT_Command = True Then
                Me.Close()
            Else
                Form_Main.Close()
            End If
        Else
            Button_Dwl.Text = "Downloading..."

            ' Only a non-Nothing result counts as success; otherwise the button text is restored
            ' so the user can try again.
            If WEB_Download(WEB_ZIP_URL, DAT_Path, True, Nothing, True, False) IsNot Nothing Then
                PRV_ZIP_Downloaded = True
                Button_Dwl.Size = New Point(313, 23)
                Button_Web.Visible = False
                Button_Dwl.Text = "Close program and open download folder"
                Label_NewVer.Text = "ZIP saved in the program directory"
            Else
                Button_Dwl.Text = "Download new version"
            End If
        End If

        Button_Dwl.Enabled = True
    End Sub

    Private Sub Button_Web_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Web.Click
        Try
            Process.Start(WEB_Site_URL)
        Catch ex As Exception

        End Try
    End Sub

    Public Sub showVerDwl(ByVal my_NewVer As String)
        Label_CurVer.Text = "Installed version: " & PRG_Version
        Label_NewVer.Text = "New version available: " & my_NewVer
        Me.Show()
    End Sub
#End Region

#Region " FORM TIMERS "
    Private Sub Timer_TM_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_TM.Tick
        Me.TopMost = True : Application.DoEvents()
        ' Raising then clearing TopMost pulls the window forward without pinning it; ticks after
        ' the first come every 15 seconds.
        Timer_TM.Interval = 15000
        Me.TopMost = False
    End Sub
#End Region

    Private Sub Button_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Close.Click
        Me.Close()
    End Sub

End Class
