' Loads an XML file into a shared document and reads attribute values from it. OpenXMLDoc must run
' first. XMLSNode stores a node selection that GetNodeVal and GetFiles read, so each new selection
' replaces the last one. GetFiles turns file or table entries into FileDetails objects.
Imports System.Xml

Namespace XMLFunc
Public Class XmlFunctions
    Private xmldoc As XmlDocument
    Private nodelist As XmlNodeList

    Public Sub OpenXMLDoc(ByVal FileName As String)
        xmldoc = New XmlDocument()
        ' External resources such as DTDs are not fetched while the file loads.
        xmldoc.XmlResolver = Nothing
        xmldoc.Load(FileName)

    End Sub

    Public Sub XMLSNode(ByVal NodeName As String)
        nodelist = xmldoc.SelectNodes(NodeName)

    End Sub
    Public Function GetNodeVal(ByVal Keyname As String) As String
        Dim result As String = ""

        ' Every selected node is visited, but only the last node's attribute is returned. With no
        ' matches the result stays empty.
        For Each node As XmlNode In nodelist
            result = node.Attributes.GetNamedItem(Keyname).Value
        Next
        Return result
    End Function

    Public Class FileDetails
        Property Table As String
        Property [Type] As String
        Property Update As String
        Property Local As String
        Property Server As String
        Property File As String

    End Class

    Public Function GetFiles() As List(Of FileDetails)
        Dim result As New List(Of FileDetails)

        ' An update list (updates/file) gives the program files; a backup list (db/table) the tables.
        XMLSNode("updates/file")
        ' A document has exactly one root element, so only one of the two paths can match, and the
        ' list holds either file entries or table entries.
        For Each node As XmlNode In nodelist
            Dim _filDtls As New FileDetails
            _filDtls.Update = node.Attributes.GetNamedItem("update").Value
            _filDtls.Local = node.Attributes.GetNamedItem("local").Value
            _filDtls.Server = node.Attributes.GetNamedItem("server").Value
            _filDtls.File = node.Attributes.GetNamedItem("file").Value
            result.Add(_filDtls)
        Next

        XMLSNode("db/table")

        For Each node As XmlNode In nodelist
            Dim _filDtls As New FileDetails
            _filDtls.Table = node.Attributes.GetNamedItem("name").Value
            _filDtls.Type = node.ChildNodes.Item(0).InnerText
            result.Add(_filDtls)
        Next
        Return result
    End Function

End Class
End Namespace
