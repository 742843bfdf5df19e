Option Strict Off
Option Explicit On

' Stand-in for the masked-edit ActiveX control (SftMaskLib70, wrapped as AxSftMaskLib70.AxSftMask),
' which can't run here. A TextBox: Contents.DateTime reads the text as a date (Nothing when it is
' not one) and writes a date as a short date; TextDisplay is the text shown; Change follows
' TextChanged and KeyPressEvent follows KeyPress with the character code.

Imports System.ComponentModel

Namespace SftMaskLib70

	' The control's contents as a value.
	Public Class SftMaskContents
		Private m_Owner As TextBox

		Friend Sub New(ByVal Owner As TextBox)
			m_Owner = Owner
		End Sub

		Public Property DateTime() As Object
			Get
				If IsDate(m_Owner.Text) Then Return CDate(m_Owner.Text)
				Return Nothing
			End Get
			Set(ByVal Value As Object)
				m_Owner.Text = FormatDateTime(CDate(Value), DateFormat.ShortDate)
			End Set
		End Property
	End Class

End Namespace

Namespace AxSftMaskLib70

	Public Class _ISftMaskEvents_KeyPressEvent
		Public keyAscii As Short

		Public Sub New(ByVal keyAscii As Short)
			Me.keyAscii = keyAscii
		End Sub
	End Class

	Public Delegate Sub _ISftMaskEvents_KeyPressEventHandler(ByVal sender As Object, ByVal e As _ISftMaskEvents_KeyPressEvent)

	Public Class AxSftMask
		Inherits TextBox
		Implements ISupportInitialize

		Private m_Contents As SftMaskLib70.SftMaskContents

		Public Event KeyPressEvent As _ISftMaskEvents_KeyPressEventHandler
		Public Event Change As EventHandler

		Public Sub New()
			MyBase.New()
			m_Contents = New SftMaskLib70.SftMaskContents(Me)
		End Sub

		Public ReadOnly Property Contents() As SftMaskLib70.SftMaskContents
			Get
				Return m_Contents
			End Get
		End Property

		Public ReadOnly Property TextDisplay() As String
			Get
				Return Text
			End Get
		End Property

		' The saved ActiveX state; Nothing is accepted.
		Public Property OcxState() As AxHost.State

		Public Property DataSource() As Object

		Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
			MyBase.OnTextChanged(e)
			RaiseEvent Change(Me, EventArgs.Empty)
		End Sub

		Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
			MyBase.OnKeyPress(e)
			RaiseEvent KeyPressEvent(Me, New _ISftMaskEvents_KeyPressEvent(CShort(AscW(e.KeyChar))))
		End Sub

		Public Sub BeginInit() Implements ISupportInitialize.BeginInit
		End Sub

		Public Sub EndInit() Implements ISupportInitialize.EndInit
		End Sub
	End Class

End Namespace
