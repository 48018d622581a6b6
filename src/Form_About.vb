''' <summary>
''' Fills an About window from program-wide constants when it loads, and opens web pages when its
''' labels are clicked. The Load handler sets the window's behaviour and label texts. Each click
''' handler passes a constant address to Process.Start, which hands it to the system's default
''' handler.
''' </summary>
Public Class Form_About

    Private Sub Form_About_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Keeps the About window above other windows and out of the taskbar.
        Me.TopMost = True
        Me.ShowInTaskbar = False
        Me.Text = PRG_Name & " - About"

        Label_Title.Text = PRG_Name & " v" & PRG_Version
        ' The site address shown here is the same one opened when this label is clicked.
        Label_C.Text = PRG_Copyright & " - " & WEB_Site_URL
        Label_Icon0.Text = PRG_Icon0
        Label_Icon1.Text = PRG_Icon1
        Label_Icon2.Text = PRG_Icon2
    End Sub

    Private Sub Label_C_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_C.Click
        System.Diagnostics.Process.Start(WEB_Site_URL)
    End Sub

    Private Sub Label_TheTVDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_TheTVDB.Click
        System.Diagnostics.Process.Start("http://www.themoviedb.org")
    End Sub

    Private Sub Label_ZipLib_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_ZipLib.Click
        System.Diagnostics.Process.Start("http://sharpdevelop.net/OpenSource/SharpZipLib")
    End Sub

    ''' <summary>
    ''' Each icon label pairs the text set at Load with its matching URL constant.
    ''' </summary>
    Private Sub Label_Icon0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_Icon0.Click
        System.Diagnostics.Process.Start(PRG_IconUrl0)
    End Sub

    Private Sub Label_Icon1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_Icon1.Click
        System.Diagnostics.Process.Start(PRG_IconUrl1)
    End Sub

    Private Sub Label_Icon2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_Icon2.Click
        System.Diagnostics.Process.Start(PRG_IconUrl2)
    End Sub
End Class
