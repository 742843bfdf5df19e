Option Strict Off
Option Explicit On

' Stand-in for two members of the Visual Basic runtime's Interaction module that fail under Mono:
' AppActivate(Title), which there looks only at the calling program's own forms, and Shell, which
' there takes the whole command line for the program's file name. In the program's namespace, so
' its unchanged calls find these before the project-level import of Microsoft.VisualBasic.

Imports System.Diagnostics
Imports System.Runtime.InteropServices

Namespace PT

	Public Module InteractionStandIn

		Private Declare Function XOpenDisplay Lib "libX11" (ByVal name As IntPtr) As IntPtr
		Private Declare Function XDefaultRootWindow Lib "libX11" (ByVal display As IntPtr) As IntPtr
		Private Declare Function XQueryTree Lib "libX11" (ByVal display As IntPtr, ByVal w As IntPtr, ByRef root As IntPtr, ByRef parent As IntPtr, ByRef children As IntPtr, ByRef n As Integer) As Integer
		Private Declare Function XFetchName Lib "libX11" (ByVal display As IntPtr, ByVal w As IntPtr, ByRef name As IntPtr) As Integer
		Private Declare Function XRaiseWindow Lib "libX11" (ByVal display As IntPtr, ByVal w As IntPtr) As Integer
		Private Declare Function XSetInputFocus Lib "libX11" (ByVal display As IntPtr, ByVal w As IntPtr, ByVal revertTo As Integer, ByVal time As IntPtr) As Integer
		Private Declare Function XFree Lib "libX11" (ByVal data As IntPtr) As Integer
		Private Declare Function XCloseDisplay Lib "libX11" (ByVal display As IntPtr) As Integer

		' Brings the window titled Title (any program's, on this X display) to the front and gives it
		' the focus; ArgumentException as the runtime's when no window has that title.
		Public Sub AppActivate(ByVal Title As String)
			Dim display As IntPtr = XOpenDisplay(IntPtr.Zero)
			Dim w As IntPtr = FindTitled(display, XDefaultRootWindow(display), Title)
			If w <> IntPtr.Zero Then
				XRaiseWindow(display, w)
				XSetInputFocus(display, w, 2, IntPtr.Zero) ' RevertToParent, CurrentTime
			End If
			XCloseDisplay(display)
			If w = IntPtr.Zero Then Throw New ArgumentException("Process '" & Title & "' was not found.")
		End Sub

		' The first window under w, top-level windows first, whose name is Title.
		Private Function FindTitled(ByVal display As IntPtr, ByVal w As IntPtr, ByVal Title As String) As IntPtr
			Dim r, p, list As IntPtr
			Dim n As Integer
			If XQueryTree(display, w, r, p, list, n) = 0 Then Return IntPtr.Zero
			Dim kids(n - 1) As IntPtr
			If n > 0 Then Marshal.Copy(list, kids, 0, n) : XFree(list)
			For Each k As IntPtr In kids
				Dim pName As IntPtr
				If XFetchName(display, k, pName) <> 0 Then
					Dim sName As String = Marshal.PtrToStringAnsi(pName)
					XFree(pName)
					If sName = Title Then Return k
				End If
			Next
			For Each k As IntPtr In kids
				Dim found As IntPtr = FindTitled(display, k, Title)
				If found <> IntPtr.Zero Then Return found
			Next
			Return IntPtr.Zero
		End Function

		' Starts the program named first in PathName (looked for beside this program first, as
		' Windows does) with the rest as its arguments; FileNotFoundException when it isn't found.
		Public Function Shell(ByVal PathName As String, Optional ByVal Style As AppWinStyle = AppWinStyle.MinimizedFocus) As Integer
			Dim i As Integer = InStr(PathName & " ", " ")
			Dim sProgram As String = Left(PathName, i - 1)
			Dim sBeside As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, sProgram)
			If IO.File.Exists(sBeside) Then sProgram = sBeside
			Try
				Return Process.Start(New ProcessStartInfo(sProgram, Mid(PathName, i + 1)) With {.UseShellExecute = False}).Id
			Catch ex As ComponentModel.Win32Exception
				Throw New IO.FileNotFoundException(ex.Message, sProgram)
			End Try
		End Function

	End Module

End Namespace
