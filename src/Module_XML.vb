' Loads XML from a file path or from markup text and reads text out of it with XPath queries.
' readXMLdocument returns the selected node list, and callers can pass those nodes to
' readXMLattribute or readXML. Errors do not propagate. The document reader returns Nothing, the
' attribute reader returns an empty string, and readXML shows a message box and then returns an
' empty string.
Imports System.Xml

Module Module_XML

#Region "read XML"

#Region "read XML - document"

    Public Function readXMLdocument(ByVal my_XML As String, ByVal my_SelectNodes As String) As XmlNodeList
        Try
            Dim xmlDOC As New XmlDocument
            xmlDOC.XmlResolver = Nothing
            ' Input ending in ".xml" is loaded as a file path, and any other string is parsed as
            ' XML markup.
            If my_XML.EndsWith(".xml") Then
                xmlDOC.Load(my_XML)
            Else
                xmlDOC.LoadXml(my_XML)
            End If
            Return xmlDOC.SelectNodes(my_SelectNodes)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

#End Region

#Region "read XML - attribute"

    Public Function readXMLattribute(ByRef my_XMLnode As XmlNode, ByVal my_Attribute As String) As String
        Try
            ' A missing attribute gives Nothing and this access throws, so missing and empty
            ' attributes both yield "".
            Return my_XMLnode.Attributes(my_Attribute).InnerText
        Catch ex As Exception
            Return ""
        End Try
    End Function

#End Region

#Region "read XML - node and or attribute"

    Public Function readXML(ByRef my_XMLElement As XmlNode, _
                            Optional ByVal my_Node As String = "", _
                            Optional ByVal my_Attribute As String = "", _
                            Optional ByVal my_OnlyFirst As Boolean = False, _
                            Optional ByVal my_Separator As String = "") As String
        Try
            Dim result As String = ""
            ' An empty separator forces single-node mode, so only the first match's text or
            ' attribute is returned.
            If my_Separator = "" Then my_OnlyFirst = True
            Dim nodes As XmlNodeList = my_XMLElement.SelectNodes(my_Node)
            For Each node As XmlNode In nodes
                If my_Attribute = "" Then
                    result += node.InnerText & my_Separator
                Else
                    result += node.Attributes(my_Attribute).InnerText & my_Separator
                End If
                If my_OnlyFirst Then Exit For
            Next
            ' Each value is followed by the separator, so the final one is cut off. For example,
            ' nodes "a" and "b" with ", " build "a, b, " and return "a, b". With an empty
            ' separator, nothing is removed.
            If result.EndsWith(my_Separator) Then
                result = Left(result, result.Length - my_Separator.Length)
            End If
            Return result
        Catch ex As Exception
            MessageBox.Show("readXML[" & ex.Message & "]")
            Return ""
        End Try
    End Function

#End Region

#End Region

End Module
