' Loads an XML file into an XmlDocument subclass on construction and reads nodes from it by XPath.
Imports System.Xml
Public Class XmlFiles
    Inherits XmlDocument
    Private _xmlFileName As String

    Public Property XmlFileName() As String
        Get
            Return _xmlFileName
        End Get
        Set(value As String)
            _xmlFileName = value
        End Set
    End Property

    Public Sub New(xmlFile As String)
        Me.XmlFileName = xmlFile
        ' With no resolver, external resources such as DTDs are not fetched during Load.
        Me.XmlResolver = Nothing
        Me.Load(xmlFile)
    End Sub

    Public Function FindNode(xPath As String) As XmlNode
        Dim thenode As XmlNode = Me.SelectSingleNode(xPath)
        Return thenode
    End Function

    ''' <summary>
    ''' SelectSingleNode returns Nothing when the path matches no node. FindNode passes that on,
    ''' while GetNodeValue and GetNodeList dereference it and throw.
    ''' </summary>
    Public Function GetNodeValue(xPath As String) As String
        Dim thenode As XmlNode = Me.SelectSingleNode(xPath)
        Return thenode.InnerText
    End Function

    Public Function GetNodeList(xPath As String) As XmlNodeList
        Dim thenodelist As XmlNodeList = Me.SelectSingleNode(xPath).ChildNodes
        Return thenodelist
    End Function

End Class
