#Region "Imports"
Imports VB = Microsoft.VisualBasic
Imports System.Reflection.BindingFlags
#End Region

Partial Public Class Form_MovieDB
    Inherits System.Windows.Forms.Form

#Region "Designer Declarations"
#End Region

End Class
