''' <summary>
''' One XML file of the program (root element, then one element per record) read as a record set.
''' The file is read only by DB_Open and never written here: the callers write it themselves by
''' walking RS_Data.
''' </summary>
Public Class Class_XMLDB

    Public DB_Error As String = ""
    Public RS_Data As DataRow() = Nothing
    Public RS_SearchResult As DataRow() = {}
    Public RS_NewDataRow As DataRow = Nothing

    Private PRV_File As String
    Private PRV_Table As DataTable = Nothing

    Public Sub New(ByVal my_File As String)
        PRV_File = my_File
    End Sub

    ''' <summary>
    ''' Reads the file again into a new DataSet. my_Table names the record element ("" is the first
    ''' one); my_Fields lists, separated by "|", the columns that must exist afterwards.
    ''' </summary>
    Public Function DB_Open(ByVal my_Table As String, ByVal my_Fields As String) As Boolean
        Try
            Dim my_DS As New DataSet
            Dim my_DT As DataTable
            my_DS.ReadXml(PRV_File)
            If my_Table = "" Then my_DT = my_DS.Tables(0) Else my_DT = my_DS.Tables(my_Table)
            If my_DT Is Nothing Then Throw New Exception("table [" & my_Table & "] not found in [" & PRV_File & "]")
            For Each my_Field As String In my_Fields.Split("|"c)
                If my_Field <> "" And Not my_DT.Columns.Contains(my_Field) Then my_DT.Columns.Add(my_Field, GetType(String))
            Next
            PRV_Table = my_DT
            RS_Refresh()
            Return True
        Catch ex As Exception
            DB_Error = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' DataTable.Select filter, e.g. "id='550'". A filter that Select rejects finds nothing.
    ''' </summary>
    Public Function RS_Search(ByVal my_Filter As String) As Boolean
        Try
            RS_SearchResult = PRV_Table.Select(my_Filter)
        Catch ex As Exception
            DB_Error = ex.Message
            RS_SearchResult = New DataRow() {}
        End Try
        Return RS_SearchResult.Length > 0
    End Function

    Public Sub RS_Delete(ByVal my_Filter As String)
        For Each my_Row As DataRow In PRV_Table.Select(my_Filter)
            PRV_Table.Rows.Remove(my_Row)
        Next
        RS_Refresh()
    End Sub

    Public Sub RS_AddNew()
        RS_NewDataRow = PRV_Table.NewRow()
    End Sub

    Public Sub RS_Save()
        PRV_Table.Rows.Add(RS_NewDataRow)
        RS_Refresh()
    End Sub

    ' RS_Data keeps the rows in file order, new rows last.
    Private Sub RS_Refresh()
        Dim my_Rows(PRV_Table.Rows.Count - 1) As DataRow
        PRV_Table.Rows.CopyTo(my_Rows, 0)
        RS_Data = my_Rows
    End Sub

End Class
