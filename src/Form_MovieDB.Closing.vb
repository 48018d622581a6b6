' Writes the main window's size and position to the configuration when the form closes, each as a
' string with an empty third argument and False as the fourth.
Option Strict On
Option Explicit On

Imports ICSharpCode.SharpZipLib.Zip

Partial Public Class Form_MovieDB
    Inherits System.Windows.Forms.Form

#Region "Form / Icon Functions"
    Private Sub Form_MovieDB_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        'De standaard grootte op schermen moet opgeslagen worden
        If PRG_NetbookMode = False Then
            ' Width and height are written only when netbook mode is off, while the position below
            ' is saved in either mode.
            Config_Save("formW", CStr(Me.Size.Width), "", False)
            Config_Save("formH", CStr(Me.Size.Height), "", False)
        End If

        'Save window position
        Config_Save("formX", CStr(Me.Location.X), "", False)
        Config_Save("formY", CStr(Me.Location.Y), "", False)
    End Sub

#End Region

End Class
