Option Strict Off
Option Explicit On

' Stand-in for Microsoft XML Core Services 6.0 (MSXML2, COM), which can't be had here. Over
' System.Xml: DOMDocument60 / DOMDocument60Class with loadXML and parseError.reason, and the
' document element's child nodes with nodeName, text and attributes.getNamedItem.

Imports System.Collections
Imports System.Runtime.InteropServices
Imports System.Xml

Namespace MSXML2

	<CoClass(GetType(DOMDocument60Class))> _
	Public Interface DOMDocument60
		Function loadXML(ByVal bstrXML As String) As Boolean
		ReadOnly Property parseError() As IXMLDOMParseError
		ReadOnly Property documentElement() As IXMLDOMNode
	End Interface

	Public Interface IXMLDOMParseError
		ReadOnly Property reason() As String
	End Interface

	Public Interface IXMLDOMNode
		ReadOnly Property nodeName() As String
		ReadOnly Property text() As String
		ReadOnly Property childNodes() As IXMLDOMNodeList
		ReadOnly Property attributes() As IXMLDOMNamedNodeMap
	End Interface

	Public Interface IXMLDOMAttribute
		Inherits IXMLDOMNode
	End Interface

	''' <summary>
	''' Only enumerable in this stub; the node list in MSXML also has length, item and nextNode.
	''' </summary>
	Public Interface IXMLDOMNodeList
		Inherits IEnumerable
	End Interface

	Public Interface IXMLDOMNamedNodeMap
		Function getNamedItem(ByVal name As String) As IXMLDOMAttribute
	End Interface

	Public Class DOMDocument60Class
		Implements DOMDocument60, IXMLDOMParseError

		Private m_Doc As XmlDocument
		Private m_Reason As String = ""

		' False, with the reason in parseError, when the text is not well-formed XML.
		Public Function loadXML(ByVal bstrXML As String) As Boolean Implements DOMDocument60.loadXML
			Dim doc As New XmlDocument
			Try
				doc.LoadXml(bstrXML)
			Catch ex As Exception
				m_Doc = Nothing
				m_Reason = ex.Message
				Return False
			End Try
			m_Doc = doc
			m_Reason = ""
			Return True
		End Function

		Public ReadOnly Property parseError() As IXMLDOMParseError Implements DOMDocument60.parseError
			Get
				Return Me
			End Get
		End Property

		Private ReadOnly Property reason() As String Implements IXMLDOMParseError.reason
			Get
				Return m_Reason
			End Get
		End Property

		Public ReadOnly Property documentElement() As IXMLDOMNode Implements DOMDocument60.documentElement
			Get
				If m_Doc Is Nothing OrElse m_Doc.DocumentElement Is Nothing Then Return Nothing
				Return New DOMNode(m_Doc.DocumentElement)
			End Get
		End Property
	End Class

	Friend Class DOMNode
		Implements IXMLDOMAttribute, IXMLDOMNodeList, IXMLDOMNamedNodeMap

		Private m_Node As XmlNode

		Public Sub New(ByVal Node As XmlNode)
			m_Node = Node
		End Sub

		Public ReadOnly Property nodeName() As String Implements IXMLDOMNode.nodeName
			Get
				Return m_Node.Name
			End Get
		End Property

		Public ReadOnly Property text() As String Implements IXMLDOMNode.text
			Get
				Return m_Node.InnerText
			End Get
		End Property

		Public ReadOnly Property childNodes() As IXMLDOMNodeList Implements IXMLDOMNode.childNodes
			Get
				Return Me
			End Get
		End Property

		' Nothing for nodes that carry no attributes (text, comments), as in MSXML.
		Public ReadOnly Property attributes() As IXMLDOMNamedNodeMap Implements IXMLDOMNode.attributes
			Get
				If m_Node.Attributes Is Nothing Then Return Nothing
				Return Me
			End Get
		End Property

		Public Function getNamedItem(ByVal name As String) As IXMLDOMAttribute Implements IXMLDOMNamedNodeMap.getNamedItem
			Dim a As XmlAttribute = m_Node.Attributes(name)
			If a Is Nothing Then Return Nothing
			Return New DOMNode(a)
		End Function

		''' <summary>
		''' Each enumeration wraps a snapshot of the children taken at that moment in new nodes,
		''' whereas a childNodes list in MSXML is live.
		''' </summary>
		Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
			Dim list As New List(Of IXMLDOMNode)
			For Each n As XmlNode In m_Node.ChildNodes
				list.Add(New DOMNode(n))
			Next
			Return list.GetEnumerator()
		End Function
	End Class

End Namespace
