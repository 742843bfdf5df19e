Option Strict Off
Option Explicit On

' Stand-in for the Visual Basic Power Packs (Microsoft.VisualBasic.PowerPacks), which Mono does not
' have. Only what the program uses: ShapeContainer with Shapes.AddRange, Shape, LineShape (drawn on
' its container when Visible), and Printing.Compatibility.VB6.Printer.DeviceName (the default
' printer's name).

Imports System.Drawing.Printing

Namespace Microsoft.VisualBasic.PowerPacks

	Public MustInherit Class Shape
		Private m_Parent As ShapeContainer
		Private m_Visible As Boolean = True
		Private m_BorderColor As Color = SystemColors.WindowText

		Public Property Name() As String

		Friend Property Parent() As ShapeContainer
			Get
				Return m_Parent
			End Get
			Set(ByVal Value As ShapeContainer)
				m_Parent = Value
				Invalidate()
			End Set
		End Property

		Public Property Visible() As Boolean
			Get
				Return m_Visible
			End Get
			Set(ByVal Value As Boolean)
				m_Visible = Value
				Invalidate()
			End Set
		End Property

		Public Property BorderColor() As Color
			Get
				Return m_BorderColor
			End Get
			Set(ByVal Value As Color)
				m_BorderColor = Value
				Invalidate()
			End Set
		End Property

		Protected Sub Invalidate()
			If m_Parent IsNot Nothing Then m_Parent.Invalidate()
		End Sub

		Protected Friend MustOverride Sub Draw(ByVal g As Graphics)
	End Class

	Public Class LineShape
		Inherits Shape

		Private m_X1, m_X2, m_Y1, m_Y2 As Integer

		Public Property X1() As Integer
			Get
				Return m_X1
			End Get
			Set(ByVal Value As Integer)
				m_X1 = Value
				Invalidate()
			End Set
		End Property

		Public Property X2() As Integer
			Get
				Return m_X2
			End Get
			Set(ByVal Value As Integer)
				m_X2 = Value
				Invalidate()
			End Set
		End Property

		Public Property Y1() As Integer
			Get
				Return m_Y1
			End Get
			Set(ByVal Value As Integer)
				m_Y1 = Value
				Invalidate()
			End Set
		End Property

		Public Property Y2() As Integer
			Get
				Return m_Y2
			End Get
			Set(ByVal Value As Integer)
				m_Y2 = Value
				Invalidate()
			End Set
		End Property

		Protected Friend Overrides Sub Draw(ByVal g As Graphics)
			Using p As New Pen(BorderColor)
				g.DrawLine(p, m_X1, m_Y1, m_X2, m_Y2)
			End Using
		End Sub
	End Class

	Public Class ShapeCollection
		Private m_Owner As ShapeContainer
		Private m_List As New List(Of Shape)

		Friend Sub New(ByVal Owner As ShapeContainer)
			m_Owner = Owner
		End Sub

		Public Sub AddRange(ByVal Shapes() As Shape)
			For Each s As Shape In Shapes
				m_List.Add(s)
				s.Parent = m_Owner
			Next
		End Sub

		Friend ReadOnly Property Items() As List(Of Shape)
			Get
				Return m_List
			End Get
		End Property
	End Class

	' A control that holds shapes and paints the visible ones, in container coordinates.
	Public Class ShapeContainer
		Inherits Control

		Private m_Shapes As ShapeCollection

		Public Sub New()
			MyBase.New()
			m_Shapes = New ShapeCollection(Me)
		End Sub

		Public ReadOnly Property Shapes() As ShapeCollection
			Get
				Return m_Shapes
			End Get
		End Property

		Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
			MyBase.OnPaint(e)
			For Each s As Shape In m_Shapes.Items
				If s.Visible Then s.Draw(e.Graphics)
			Next
		End Sub
	End Class

End Namespace

Namespace Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6

	Public Class Printer
		Private m_Settings As New PrinterSettings

		' The name of the default printer (empty when there is none): the program's own choice in
		' PRINTER (as CUPS reads it) when that printer is installed, else the system's.
		Public ReadOnly Property DeviceName() As String
			Get
				Dim sChosen As String = Environment.GetEnvironmentVariable("PRINTER")
				If sChosen <> "" AndAlso PrinterSettings.InstalledPrinters.Cast(Of String)().Contains(sChosen) Then Return sChosen
				Return m_Settings.PrinterName
			End Get
		End Property
	End Class

End Namespace
