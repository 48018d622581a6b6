' Handles the main form's shutdown. Closing is confirmed while the program is still loading and
' refused while the database is saving. Otherwise, with admin rights, it writes each top-level
' tree node's expanded state to TreeState.xml and saves the window geometry through Config_Save.
Imports System.IO

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows an informational wait notice with only an OK button and changes no state.
    ''' </summary>
    Public Sub show_LoadingMsg()
        MessageBox.Show("The software is initializing and loading the database!" + vbNewLine + vbNewLine + "Please wait until all the operations are done!", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

    Private Sub Form_Main_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The loading case lets the user force an exit by answering Yes, while the saving case
        ' below always cancels the close.
        If PRG_Loading Then
            If MessageBox.Show("The software is initializing the database, are you sure you want to exit? This may cause some errors.", PRG_Name, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then e.Cancel = True
        ElseIf PRV_DB_Saving Then
            MessageBox.Show("The software is saving the database, please wait until this operation is done!", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            e.Cancel = True
        ElseIf PRG_AdminRights Then
            Try
                ' Tree state is written only when the tree has nodes and FILTER_Text is empty, so
                ' any filter text skips the save.
                If TreeView_TV.Nodes.Count > 0 And FILTER_Text = "" Then

                    ' The form is hidden first so it vanishes before the file work runs.
                    Me.Hide()
                    System.Windows.Forms.Application.DoEvents()

                    Dim xmlX As String

                    Dim streamW As StreamWriter

                    xmlX = ""

                    If File.Exists(DB_PATH + "TreeState.xml") Then File.Delete(DB_PATH + "TreeState.xml")
                    streamW = New StreamWriter(DB_PATH + "TreeState.xml", False)

                    streamW.WriteLine("<xml>")

                    ' Only root nodes are written, each as a category with its name and expanded
                    ' flag, 1 or 0.
                    For ni As Integer = 0 To TreeView_TV.Nodes.Count - 1
                        streamW.WriteLine(vbTab + "<category>")
                        streamW.WriteLine(vbTab + vbTab + "<name>" + Module_MovieDB.Parse_DBDataOUT(TreeView_TV.Nodes(ni).Name) + "</name>")
                        If TreeView_TV.Nodes(ni).IsExpanded Then
                            xmlX = "1"
                        Else
                            xmlX = "0"
                        End If
                        streamW.WriteLine(vbTab + vbTab + "<expanded>" + xmlX + "</expanded>")


                        streamW.WriteLine(vbTab + "</category>")
                    Next
                    streamW.WriteLine("</xml>")

                    streamW.Close()

                End If

            Catch ex As Exception
                ' Any failure is logged and the close continues, so geometry is still saved.
                Update_LOG("ERROR [saveTreeState] [" + ex.Message + "]", True)

            End Try


            ' Netbook mode skips width and height but still stores the position.
            If Not PRG_NetbookMode Then
                Config_Save("formW", Me.Size.Width, "", False)
                Config_Save("formH", Me.Size.Height, "", False)
            End If
            Config_Save("formX", Me.Location.X, "", False)
            Config_Save("formY", Me.Location.Y, "", False)

        End If
    End Sub

End Class
