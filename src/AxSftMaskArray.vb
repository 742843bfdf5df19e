Option Strict Off
Option Explicit On

' The program's own control-array class for the AxSftMask date boxes (frmHolidays: gtFamStartDate,
' gtUDStartDate, gtUDEndDate), as the upgrade wizard generates one into the project for each
' ActiveX control used as a VB6 control array. A member is registered with SetIndex; its Enter and
' Leave events are raised again by the array with the member as sender, so one handler serves the
' whole array and finds the row with GetIndex.
Public Class AxSftMaskArray
	Inherits System.ComponentModel.Component
	Implements System.ComponentModel.ISupportInitialize

	Private mControls As New Dictionary(Of Short, AxSftMaskLib70.AxSftMask)

	Public Event [Enter](ByVal sender As System.Object, ByVal e As System.EventArgs)
	Public Event [Leave](ByVal sender As System.Object, ByVal e As System.EventArgs)

	Public Sub New(ByVal Container As System.ComponentModel.IContainer)
		MyBase.New()
		Container.Add(Me)
	End Sub

	Public Sub SetIndex(ByVal o As AxSftMaskLib70.AxSftMask, ByVal Index As Short)
		mControls(Index) = o
		AddHandler o.Enter, AddressOf HandleEnter
		AddHandler o.Leave, AddressOf HandleLeave
	End Sub

	Public Function GetIndex(ByVal o As AxSftMaskLib70.AxSftMask) As Short
		For Each kv As KeyValuePair(Of Short, AxSftMaskLib70.AxSftMask) In mControls
			If kv.Value Is o Then
				Return kv.Key
			End If
		Next
		Return -1
	End Function

	Default Public ReadOnly Property Item(ByVal Index As Short) As AxSftMaskLib70.AxSftMask
		Get
			Return mControls(Index)
		End Get
	End Property

	Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
	End Sub

	Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
	End Sub

	Private Sub HandleEnter(ByVal sender As System.Object, ByVal e As System.EventArgs)
		RaiseEvent [Enter](sender, e)
	End Sub

	Private Sub HandleLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)
		RaiseEvent [Leave](sender, e)
	End Sub
End Class
