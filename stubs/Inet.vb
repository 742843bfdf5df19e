Option Strict Off
Option Explicit On

' Stand-in for the Internet Transfer ActiveX control (InetCtlsObjects, wrapped as
' AxInetCtlsObjects.AxInet), which can't run here. It is only placed by the designer (the program's
' network calls don't use it); like the ActiveX control it is not visible at run time.

Imports System.ComponentModel

Namespace AxInetCtlsObjects

	Public Class AxInet
		Inherits Control
		Implements ISupportInitialize

		Public Sub New()
			MyBase.New()
			Visible = False
		End Sub

		' The saved ActiveX state; Nothing is accepted.
		Public Property OcxState() As AxHost.State

		Public Sub BeginInit() Implements ISupportInitialize.BeginInit
		End Sub

		Public Sub EndInit() Implements ISupportInitialize.EndInit
		End Sub
	End Class

End Namespace
