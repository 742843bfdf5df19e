Option Strict Off
Option Explicit On

' Stand-in for the ActiveResizer .NET control (ActiveResizerDotNet), a third-party resizer that
' can't be had here. Initialize(form) records the bounds and font size of every control on the
' form (and inside its group boxes, panels and tab controls) with the form's client size;
' ResizeControls(form) scales them all by how much the client size has changed since;
' AutoCenterForm centres the recorded form in its MDI parent (or on the screen).

Namespace ActiveResizerDotNet

	Public Class ActiveResizerDotNet
		Inherits Control

		Private Class Placement
			Public Ctl As Control
			Public Bounds As Rectangle
			Public FontSize As Single
		End Class

		Private m_Form As Form
		Private m_ClientSize As Size
		Private m_Placements As New List(Of Placement)

		' The screen size the forms were designed on (kept as set by the designer).
		Public Property ScreenHeightDesignTime() As UInteger
		Public Property ScreenWidthDesignTime() As UInteger

		Public Sub Initialize(ByVal frm As Form)
			m_Form = frm
			m_ClientSize = frm.ClientSize
			m_Placements.Clear()
			RecordControls(frm)
		End Sub

		Private Sub RecordControls(ByVal parent As Control)
			For Each c As Control In parent.Controls
				Dim p As New Placement
				p.Ctl = c
				p.Bounds = c.Bounds
				p.FontSize = c.Font.SizeInPoints
				m_Placements.Add(p)
				' containers only: other controls lay out their own parts
				If TypeOf c Is GroupBox OrElse TypeOf c Is Panel OrElse TypeOf c Is TabControl Then RecordControls(c)
			Next
		End Sub

		Public Sub ResizeControls(ByVal frm As Form)
			If m_ClientSize.Width = 0 Or m_ClientSize.Height = 0 Then Exit Sub
			Dim sx As Double = frm.ClientSize.Width / m_ClientSize.Width
			Dim sy As Double = frm.ClientSize.Height / m_ClientSize.Height
			If sx <= 0 Or sy <= 0 Then Exit Sub
			For Each p As Placement In m_Placements
				If p.Ctl.Dock = DockStyle.None Then
					p.Ctl.SetBounds(CInt(p.Bounds.X * sx), CInt(p.Bounds.Y * sy), CInt(p.Bounds.Width * sx), CInt(p.Bounds.Height * sy))
				End If
				Dim fSize As Single = CSng(p.FontSize * Math.Min(sx, sy))
				If fSize > 0 And fSize <> p.Ctl.Font.SizeInPoints Then
					p.Ctl.Font = New Font(p.Ctl.Font.FontFamily, fSize, p.Ctl.Font.Style, GraphicsUnit.Point)
				End If
			Next
		End Sub

		Public Sub AutoCenterForm()
			Dim area As Rectangle
			If m_Form.IsMdiChild Then
				For Each c As Control In m_Form.MdiParent.Controls
					If TypeOf c Is MdiClient Then area = c.ClientRectangle
				Next
			Else
				area = Screen.FromControl(m_Form).WorkingArea
			End If
			m_Form.Location = New Point(area.X + Math.Max(0, (area.Width - m_Form.Width) \ 2), area.Y + Math.Max(0, (area.Height - m_Form.Height) \ 2))
		End Sub
	End Class

End Namespace
