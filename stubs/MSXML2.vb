' Stand-in for the XML library MSXML2, which is not on this machine: the members that
' clsParams calls, over System.Xml.
Imports System.Xml

Namespace MSXML2

    Public Interface IXMLDOMNode
        ReadOnly Property nodeName As String
        ReadOnly Property nodeTypedValue As Object
        ReadOnly Property childNodes As IXMLDOMNodeList
    End Interface

    Public Interface IXMLDOMNodeList
        ReadOnly Property length As Integer
        Function item(ByVal index As Integer) As IXMLDOMNode
    End Interface

    Public Class DOMDocument
        Private ReadOnly oDocument As New XmlDocument

        ''' <summary>
        ''' Loading is always synchronous here.
        ''' </summary>
        Public Property async As Boolean

        ''' <summary>
        ''' False when the file can't be read or isn't well-formed XML.
        ''' </summary>
        Public Function load(ByVal sFilename As String) As Boolean
            Try
                oDocument.Load(sFilename)
                Return True
            Catch
                Return False
            End Try
        End Function

        Public ReadOnly Property documentElement As IXMLDOMNode
            Get
                Return New DOMNode(oDocument.DocumentElement)
            End Get
        End Property
    End Class

    Friend Class DOMNode
        Implements IXMLDOMNode, IXMLDOMNodeList

        Private ReadOnly oNode As XmlNode

        Friend Sub New(ByVal oNode As XmlNode)
            Me.oNode = oNode
        End Sub

        Public ReadOnly Property nodeName As String Implements IXMLDOMNode.nodeName
            Get
                Return oNode.Name
            End Get
        End Property

        ''' <summary>
        ''' The node's text: no schema gives it a type here.
        ''' </summary>
        Public ReadOnly Property nodeTypedValue As Object Implements IXMLDOMNode.nodeTypedValue
            Get
                Return oNode.InnerText
            End Get
        End Property

        Public ReadOnly Property childNodes As IXMLDOMNodeList Implements IXMLDOMNode.childNodes
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property length As Integer Implements IXMLDOMNodeList.length
            Get
                Return oNode.ChildNodes.Count
            End Get
        End Property

        Public Function item(ByVal index As Integer) As IXMLDOMNode Implements IXMLDOMNodeList.item
            Return New DOMNode(oNode.ChildNodes(index))
        End Function
    End Class

End Namespace
