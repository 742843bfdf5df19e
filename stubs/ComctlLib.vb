Option Strict Off
Option Explicit On

' Stand-in for the Windows Common Controls ActiveX toolbar and image list (ComctlLib, wrapped as
' AxComctlLib.AxToolbar / AxComctlLib.AxImageList), which can't run here. The toolbar is a ToolStrip
' inside a control; it makes its own buttons (their keys were kept in the control's saved state),
' text only, in the order the program addresses them: 1 New, 2 Open, 3 Save, 4 SaveAs, 5 Print,
' 6 a separator, 7 Export (hidden until shown), 8 Page Setup, 9 Holidays. Buttons(key or 1-based
' position); a click raises ButtonClick with that button.

Imports System.ComponentModel

Namespace ComctlLib

	Public Class Button
		Private m_Key As String
		Private m_Item As ToolStripItem

		Friend Sub New(ByVal Key As String, ByVal Item As ToolStripItem)
			m_Key = Key
			m_Item = Item
		End Sub

		Public ReadOnly Property Key() As String
			Get
				Return m_Key
			End Get
		End Property

		Public Property Visible() As Boolean
			Get
				Return m_Item.Available
			End Get
			Set(ByVal Value As Boolean)
				m_Item.Available = Value
			End Set
		End Property

		Public Property Enabled() As Boolean
			Get
				Return m_Item.Enabled
			End Get
			Set(ByVal Value As Boolean)
				m_Item.Enabled = Value
			End Set
		End Property
	End Class

	Public Class Buttons
		Private m_List As New List(Of Button)

		Friend Sub Add(ByVal b As Button)
			m_List.Add(b)
		End Sub

		' A String is a key; anything else a position counted from 1.
		Default Public ReadOnly Property Item(ByVal Index As Object) As Button
			Get
				If TypeOf Index Is String Then
					For Each b As Button In m_List
						If b.Key = CStr(Index) Then Return b
					Next
					Throw New ArgumentException("Element not found: " & CStr(Index))
				End If
				Return m_List(CInt(Index) - 1)
			End Get
		End Property
	End Class

End Namespace

Namespace AxComctlLib

	Public Class IToolbarEvents_ButtonClickEvent
		Public button As ComctlLib.Button

		Public Sub New(ByVal button As ComctlLib.Button)
			Me.button = button
		End Sub
	End Class

	Public Delegate Sub IToolbarEvents_ButtonClickEventHandler(ByVal sender As Object, ByVal e As IToolbarEvents_ButtonClickEvent)

	Public Class AxToolbar
		Inherits Control
		Implements ISupportInitialize

		Private m_Strip As New ToolStrip
		Private m_Buttons As New ComctlLib.Buttons

		Public Event ButtonClick As IToolbarEvents_ButtonClickEventHandler

		Public Sub New()
			MyBase.New()
			m_Strip.Dock = DockStyle.Fill
			m_Strip.GripStyle = ToolStripGripStyle.Hidden
			AddButton("New", "New")
			AddButton("Open", "Open")
			AddButton("Save", "Save")
			AddButton("SaveAs", "Save As")
			AddButton("Print", "Print")
			Dim sep As New ToolStripSeparator
			m_Strip.Items.Add(sep)
			m_Buttons.Add(New ComctlLib.Button("", sep))
			AddButton("Export", "Export").Visible = False
			AddButton("Page Setup", "Page Setup")
			AddButton("Holidays", "Holidays")
			Controls.Add(m_Strip)
		End Sub

		Private Function AddButton(ByVal Key As String, ByVal Caption As String) As ComctlLib.Button
			Dim item As New ToolStripButton(Caption)
			item.DisplayStyle = ToolStripItemDisplayStyle.Text
			item.Name = Key
			Dim b As New ComctlLib.Button(Key, item)
			AddHandler item.Click, Sub(sender As Object, e As EventArgs) RaiseEvent ButtonClick(Me, New IToolbarEvents_ButtonClickEvent(b))
			m_Strip.Items.Add(item)
			m_Buttons.Add(b)
			Return b
		End Function

		Public ReadOnly Property Buttons() As ComctlLib.Buttons
			Get
				Return m_Buttons
			End Get
		End Property

		' The saved ActiveX state; Nothing is accepted (the buttons are made above).
		Public Property OcxState() As AxHost.State

		' Controls placed on the toolbar sit in front of the strip.
		Protected Overrides Sub OnControlAdded(ByVal e As ControlEventArgs)
			MyBase.OnControlAdded(e)
			If e.Control IsNot m_Strip Then e.Control.BringToFront()
		End Sub

		Public Sub BeginInit() Implements ISupportInitialize.BeginInit
		End Sub

		Public Sub EndInit() Implements ISupportInitialize.EndInit
		End Sub
	End Class

	' The image list only appears in the designer; like the ActiveX control it is not visible at
	' run time.
	Public Class AxImageList
		Inherits Control
		Implements ISupportInitialize

		Public Sub New()
			MyBase.New()
			Visible = False
		End Sub

		Public Property OcxState() As AxHost.State

		Public Sub BeginInit() Implements ISupportInitialize.BeginInit
		End Sub

		Public Sub EndInit() Implements ISupportInitialize.EndInit
		End Sub
	End Class

End Namespace
