Imports ICSharpCode
Imports ICSharpCode.SharpZipLib.Zip
Imports System
Imports System.IO.Directory
Imports Microsoft

Partial Public Class Form_MovieDB
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent creates the form's controls, so it must run before any other code
    ''' touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Owned components are released only on an explicit dispose, and the base class is
        ' disposed in every case.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#Region "Global_Variables"
    ''' <summary>
    ''' Set while DB_SaveXML runs, so a second save started through its DoEvents returns False
    ''' without writing.
    ''' </summary>
    Dim PRV_DB_Saving As Boolean = False
    Dim PRV_DB_Key As String = ""
    Dim PRV_TreeCategory As String = ""
    Dim PRV_TreeMovieID As String = ""
    Dim PRV_TreeMovieName As String = ""
    Dim PRV_TreeRefreshing As Boolean = False
    ''' <summary>
    ''' Refresh_MovieTree does nothing while this file is missing, and DB_SaveXML writes this path
    ''' plus ".tmp" before copying it here.
    ''' </summary>
    Dim PRV_DBFile_Movies As String = ""
    Dim PRV_DBFile_Categories As String = ""
    Dim PRV_DBFile_Video As String = ""
    Dim PRV_Posters_ID As String = ""
    Dim PRV_Posters_CPage As Int32 = 0
    Dim PRV_Posters_TPage As Int32 = 0
    Dim PRV_Fanart_ID As String = ""
    Dim PRV_Fanart_CPage As Int32 = 0
    Dim PRV_Fanart_TPage As Int32 = 0
    Dim PRV_Actor_ID As String = ""
    Dim PRV_Actor_CPage As Int32 = 0
    Dim PRV_Actor_TPage As Int32 = 0

    Dim DAT_ImageMenu_Picture As PictureBox = Nothing
    Private PRV_AlreadySearched As Boolean = False
    Private FILTER_Type As String = ""
    Private FILTER_Text As String = ""
    Private PRV_Selected_Actor As String = ""
#End Region
End Class
