Option Strict Off
Option Explicit On

' Stand-in for Microsoft.VisualBasic.Compatibility (the VB6 compatibility library, namespace
' Microsoft.VisualBasic.Compatibility.VB6), which Mono does not have. Only what the program calls:
' the control arrays (LabelArray, ButtonArray, CheckBoxArray, TextBoxArray, RadioButtonArray,
' ToolStripMenuItemArray), FixedLengthString, and the Support module (twips/pixels, Format with VB6
' semantics, ShowForm, FormShowConstants, CopyArray).

Imports System.ComponentModel
Imports System.Globalization
Imports System.Text

Namespace Microsoft.VisualBasic.Compatibility.VB6

	Public Enum FormShowConstants
		Modeless = 0
		Modal = 1
	End Enum

	<HideModuleName()> _
	Public Module Support

		' 96 pixels per inch, 1440 twips per inch.
		Private Const TWIPSPERINCH As Double = 1440
		Private Const PIXELSPERINCH As Double = 96

		''' <summary>
		''' Always 15 in this stub, from the fixed 96 pixels per inch; the library takes the value
		''' from the screen's actual resolution, so at other settings every twips/pixels conversion
		''' below gives a different result from it.
		''' </summary>
		Public Function TwipsPerPixelX() As Single
			TwipsPerPixelX = CSng(TWIPSPERINCH / PIXELSPERINCH)
		End Function

		Public Function TwipsPerPixelY() As Single
			TwipsPerPixelY = CSng(TWIPSPERINCH / PIXELSPERINCH)
		End Function

		Public Function TwipsToPixelsX(ByVal X As Double) As Double
			TwipsToPixelsX = X / TwipsPerPixelX()
		End Function

		Public Function TwipsToPixelsY(ByVal Y As Double) As Double
			TwipsToPixelsY = Y / TwipsPerPixelY()
		End Function

		Public Function PixelsToTwipsX(ByVal X As Double) As Double
			PixelsToTwipsX = X * TwipsPerPixelX()
		End Function

		Public Function PixelsToTwipsY(ByVal Y As Double) As Double
			PixelsToTwipsY = Y * TwipsPerPixelY()
		End Function

		' Modal (1) shows the form as a dialog owned by OwnerForm; anything else shows it modeless.
		Public Sub ShowForm(ByVal Form As Form, Optional ByVal Modal As Integer = 0, Optional ByVal OwnerForm As Form = Nothing)
			If Modal = FormShowConstants.Modal Then
				Form.ShowDialog(OwnerForm)
			Else
				Form.Show()
			End If
		End Sub

		Public Function CopyArray(ByVal Src As Array) As Array
			If Src Is Nothing Then Return Nothing
			CopyArray = CType(Src.Clone(), Array)
		End Function

		' VB6 Format: a string that reads as a number or a date is converted first; dates take the
		' VB6 tokens (case-insensitive d, m, y, h, n, s, w, q, AM/PM) and named formats; numbers go
		' through the runtime's Format.
		Public Function Format(ByVal Expression As Object, Optional ByVal Style As String = "") As String
			If Expression Is Nothing OrElse IsDBNull(Expression) Then Return ""
			If Style Is Nothing Then Style = ""
			If TypeOf Expression Is String Then
				If Style = "" Then Return CStr(Expression)
				If IsNumeric(Expression) Then
					Expression = CDbl(Expression)
				ElseIf IsDate(Expression) Then
					Expression = CDate(Expression)
				Else
					Return CStr(Expression)
				End If
			End If
			If TypeOf Expression Is Date Then Return FormatDate(CDate(Expression), Style)
			Format = Strings.Format(Expression, Style)
		End Function

		Private Function FormatDate(ByVal d As Date, ByVal Style As String) As String
			Select Case LCase(Trim(Style))
				Case "", "general date"
					If d.TimeOfDay.Ticks = 0 Then Return d.ToString("d")
					If d.Date = #12/30/1899# Then Return d.ToString("T")
					Return d.ToString("G")
				Case "long date"
					Return d.ToString("D")
				Case "medium date"
					Return d.ToString("dd-MMM-yy")
				Case "short date"
					Return d.ToString("d")
				Case "long time"
					Return d.ToString("T")
				Case "medium time"
					Return d.ToString("hh:mm tt")
				Case "short time"
					Return d.ToString("HH:mm")
			End Select

			Dim dtf As DateTimeFormatInfo = CultureInfo.CurrentCulture.DateTimeFormat
			Dim bTwelve As Boolean = (InStr(1, Style, "am/pm", CompareMethod.Text) > 0) Or (InStr(1, Style, "a/p", CompareMethod.Text) > 0) Or (InStr(1, Style, "ampm", CompareMethod.Text) > 0)
			Dim sb As New StringBuilder
			Dim bLastWasHour As Boolean = False
			Dim i As Integer = 0
			Dim n As Integer
			Dim c As Char
			Do While i < Style.Length
				c = Style.Chars(i)
				Dim lc As Char = Char.ToLowerInvariant(c)
				If c = """"c Then
					Dim j As Integer = Style.IndexOf(""""c, i + 1)
					If j < 0 Then j = Style.Length
					sb.Append(Style.Substring(i + 1, j - i - 1))
					i = j + 1
					Continue Do
				ElseIf c = "\"c Then
					If i + 1 < Style.Length Then sb.Append(Style.Chars(i + 1))
					i = i + 2
					Continue Do
				ElseIf String.Compare(Mid(Style, i + 1, 5), "am/pm", True) = 0 Then
					sb.Append(If(Mid(Style, i + 1, 1) = "a", d.ToString("tt").ToLower(), d.ToString("tt").ToUpper()))
					i = i + 5
					Continue Do
				ElseIf String.Compare(Mid(Style, i + 1, 4), "ampm", True) = 0 Then
					sb.Append(d.ToString("tt"))
					i = i + 4
					Continue Do
				ElseIf String.Compare(Mid(Style, i + 1, 3), "a/p", True) = 0 Then
					Dim sAP As String = If(d.Hour < 12, "A", "P")
					sb.Append(If(Mid(Style, i + 1, 1) = "a", sAP.ToLower(), sAP))
					i = i + 3
					Continue Do
				ElseIf c = "/"c Then
					sb.Append(dtf.DateSeparator)
					i = i + 1
					Continue Do
				ElseIf c = ":"c Then
					sb.Append(dtf.TimeSeparator)
					i = i + 1
					Continue Do
				End If

				' a run of one token letter, any case
				n = 1
				Do While i + n < Style.Length AndAlso Char.ToLowerInvariant(Style.Chars(i + n)) = lc
					n = n + 1
				Loop
				Select Case lc
					Case "d"c
						Select Case n
							Case 1 : sb.Append(d.Day)
							Case 2 : sb.Append(d.ToString("dd"))
							Case 3 : sb.Append(d.ToString("ddd"))
							Case 4 : sb.Append(d.ToString("dddd"))
							Case 5 : sb.Append(d.ToString("d"))
							Case Else : sb.Append(d.ToString("D"))
						End Select
					Case "m"c
						If n >= 3 Then
							sb.Append(d.ToString(If(n = 3, "MMM", "MMMM")))
						ElseIf bLastWasHour OrElse NextTokenIsSecond(Style, i + n) Then
							sb.Append(If(n = 1, CStr(d.Minute), d.ToString("mm")))
						Else
							sb.Append(If(n = 1, CStr(d.Month), d.ToString("MM")))
						End If
					Case "n"c
						sb.Append(If(n = 1, CStr(d.Minute), d.ToString("mm")))
					Case "y"c
						Select Case n
							Case 1 : sb.Append(d.DayOfYear)
							Case 2 : sb.Append(d.ToString("yy"))
							Case 3 : sb.Append(d.ToString("yy")).Append(d.DayOfYear)
							Case Else : sb.Append(d.ToString("yyyy"))
						End Select
					Case "h"c
						Dim hr As Integer = d.Hour
						If bTwelve Then
							hr = hr Mod 12
							If hr = 0 Then hr = 12
						End If
						sb.Append(If(n = 1, CStr(hr), hr.ToString("00")))
					Case "s"c
						sb.Append(If(n = 1, CStr(d.Second), d.ToString("ss")))
					Case "w"c
						If n = 1 Then
							sb.Append(CInt(d.DayOfWeek) + 1)
						Else
							sb.Append(DatePart(DateInterval.WeekOfYear, d))
						End If
					Case "q"c
						sb.Append((d.Month - 1) \ 3 + 1)
					Case "t"c
						If n >= 5 Then
							sb.Append(d.ToString("T"))
						Else
							sb.Append(Style.Substring(i, n))
						End If
					Case "c"c
						sb.Append(FormatDate(d, ""))
					Case Else
						sb.Append(Style.Substring(i, n))
				End Select
				If lc = "h"c Then
					bLastWasHour = True
				ElseIf Char.IsLetter(c) Then
					bLastWasHour = False
				End If
				i = i + n
			Loop
			FormatDate = sb.ToString()
		End Function

		' True when the next token letter after position i is s (so m/mm before it is minutes).
		Private Function NextTokenIsSecond(ByVal Style As String, ByVal i As Integer) As Boolean
			Do While i < Style.Length
				If Char.IsLetter(Style.Chars(i)) Then Return Char.ToLowerInvariant(Style.Chars(i)) = "s"c
				i = i + 1
			Loop
			Return False
		End Function
	End Module

	' A string that always holds exactly MaxChars characters: shorter values are padded with
	' spaces, longer ones cut.
	Public Class FixedLengthString
		Private m_Length As Integer
		Private m_Value As String

		Public Sub New(ByVal MaxChars As Integer)
			m_Length = MaxChars
			m_Value = New String(" "c, MaxChars)
		End Sub

		Public Sub New(ByVal MaxChars As Integer, ByVal InitialValue As String)
			Me.New(MaxChars)
			Value = InitialValue
		End Sub

		Public Property Value() As String
			Get
				Return m_Value
			End Get
			Set(ByVal Value As String)
				If Value Is Nothing Then Value = ""
				If Value.Length >= m_Length Then
					m_Value = Value.Substring(0, m_Length)
				Else
					m_Value = Value.PadRight(m_Length)
				End If
			End Set
		End Property

		Public Overrides Function ToString() As String
			Return m_Value
		End Function
	End Class

	' What every control array shares: the index of each registered member, and the members by
	' index. A subclass hooks the events it forwards in HookUpControl.
	Public MustInherit Class BaseControlArray
		Inherits Component
		Implements ISupportInitialize

		Private m_Indices As New Dictionary(Of Object, Short)
		Private m_Controls As New SortedDictionary(Of Short, Object)

		Protected Sub New(ByVal Container As IContainer)
			MyBase.New()
			If Container IsNot Nothing Then Container.Add(Me)
		End Sub

		Protected Sub BaseSetIndex(ByVal o As Object, ByVal Index As Short)
			Dim iOld As Short
			If m_Indices.TryGetValue(o, iOld) Then
				m_Controls.Remove(iOld)
			Else
				HookUpControl(o)
			End If
			m_Indices(o) = Index
			m_Controls(Index) = o
		End Sub

		Protected Function BaseGetIndex(ByVal o As Object) As Short
			Dim Index As Short
			If o IsNot Nothing AndAlso m_Indices.TryGetValue(o, Index) Then Return Index
			Return -1
		End Function

		Protected Function BaseGetItem(ByVal Index As Short) As Object
			Dim o As Object = Nothing
			m_Controls.TryGetValue(Index, o)
			Return o
		End Function

		Protected MustOverride Sub HookUpControl(ByVal o As Object)

		''' <summary>
		''' The stub's control arrays offer UBound but not Count or LBound, which the library's
		''' control arrays also have.
		''' </summary>
		Public Function UBound() As Short
			Dim iMax As Short = -1
			For Each i As Short In m_Controls.Keys
				If i > iMax Then iMax = i
			Next
			Return iMax
		End Function

		Public Sub BeginInit() Implements ISupportInitialize.BeginInit
		End Sub

		Public Sub EndInit() Implements ISupportInitialize.EndInit
		End Sub
	End Class

	Public Class LabelArray
		Inherits BaseControlArray

		''' <summary>
		''' Only Click is forwarded here; the library's LabelArray also forwards the label's other
		''' events, such as DoubleClick and the mouse events.
		''' </summary>
		Public Event Click As EventHandler

		Public Sub New(ByVal Container As IContainer)
			MyBase.New(Container)
		End Sub

		Public Sub SetIndex(ByVal o As Label, ByVal Index As Short)
			BaseSetIndex(o, Index)
		End Sub

		Public Function GetIndex(ByVal o As Label) As Short
			Return BaseGetIndex(o)
		End Function

		Default Public ReadOnly Property Item(ByVal Index As Short) As Label
			Get
				Return CType(BaseGetItem(Index), Label)
			End Get
		End Property

		Protected Overrides Sub HookUpControl(ByVal o As Object)
			AddHandler CType(o, Label).Click, AddressOf OnMemberClick
		End Sub

		Private Sub OnMemberClick(ByVal sender As Object, ByVal e As EventArgs)
			RaiseEvent Click(sender, e)
		End Sub
	End Class

	Public Class ButtonArray
		Inherits BaseControlArray

		''' <summary>
		''' Only Click is forwarded in this stub, where the library's ButtonArray forwards the
		''' button's other events too.
		''' </summary>
		Public Event Click As EventHandler

		Public Sub New(ByVal Container As IContainer)
			MyBase.New(Container)
		End Sub

		Public Sub SetIndex(ByVal o As Button, ByVal Index As Short)
			BaseSetIndex(o, Index)
		End Sub

		Public Function GetIndex(ByVal o As Button) As Short
			Return BaseGetIndex(o)
		End Function

		Default Public ReadOnly Property Item(ByVal Index As Short) As Button
			Get
				Return CType(BaseGetItem(Index), Button)
			End Get
		End Property

		Protected Overrides Sub HookUpControl(ByVal o As Object)
			AddHandler CType(o, Button).Click, AddressOf OnMemberClick
		End Sub

		Private Sub OnMemberClick(ByVal sender As Object, ByVal e As EventArgs)
			RaiseEvent Click(sender, e)
		End Sub
	End Class

	Public Class CheckBoxArray
		Inherits BaseControlArray

		''' <summary>
		''' Only CheckStateChanged is forwarded in this stub, where the library's CheckBoxArray
		''' forwards further events such as Click.
		''' </summary>
		Public Event CheckStateChanged As EventHandler

		Public Sub New(ByVal Container As IContainer)
			MyBase.New(Container)
		End Sub

		Public Sub SetIndex(ByVal o As CheckBox, ByVal Index As Short)
			BaseSetIndex(o, Index)
		End Sub

		Public Function GetIndex(ByVal o As CheckBox) As Short
			Return BaseGetIndex(o)
		End Function

		Default Public ReadOnly Property Item(ByVal Index As Short) As CheckBox
			Get
				Return CType(BaseGetItem(Index), CheckBox)
			End Get
		End Property

		Protected Overrides Sub HookUpControl(ByVal o As Object)
			AddHandler CType(o, CheckBox).CheckStateChanged, AddressOf OnMemberCheckStateChanged
		End Sub

		Private Sub OnMemberCheckStateChanged(ByVal sender As Object, ByVal e As EventArgs)
			RaiseEvent CheckStateChanged(sender, e)
		End Sub
	End Class

	Public Class TextBoxArray
		Inherits BaseControlArray

		Public Sub New(ByVal Container As IContainer)
			MyBase.New(Container)
		End Sub

		Public Sub SetIndex(ByVal o As TextBox, ByVal Index As Short)
			BaseSetIndex(o, Index)
		End Sub

		Public Function GetIndex(ByVal o As TextBox) As Short
			Return BaseGetIndex(o)
		End Function

		Default Public ReadOnly Property Item(ByVal Index As Short) As TextBox
			Get
				Return CType(BaseGetItem(Index), TextBox)
			End Get
		End Property

		''' <summary>
		''' Hooks no events in this stub, so no member event is forwarded, unlike the library's
		''' TextBoxArray, which forwards events such as TextChanged and KeyPress.
		''' </summary>
		Protected Overrides Sub HookUpControl(ByVal o As Object)
		End Sub
	End Class

	Public Class RadioButtonArray
		Inherits BaseControlArray

		''' <summary>
		''' Only CheckedChanged is forwarded in this stub, where the library's RadioButtonArray
		''' forwards further events such as Click.
		''' </summary>
		Public Event CheckedChanged As EventHandler

		Public Sub New(ByVal Container As IContainer)
			MyBase.New(Container)
		End Sub

		Public Sub SetIndex(ByVal o As RadioButton, ByVal Index As Short)
			BaseSetIndex(o, Index)
		End Sub

		Public Function GetIndex(ByVal o As RadioButton) As Short
			Return BaseGetIndex(o)
		End Function

		Default Public ReadOnly Property Item(ByVal Index As Short) As RadioButton
			Get
				Return CType(BaseGetItem(Index), RadioButton)
			End Get
		End Property

		Protected Overrides Sub HookUpControl(ByVal o As Object)
			AddHandler CType(o, RadioButton).CheckedChanged, AddressOf OnMemberCheckedChanged
		End Sub

		Private Sub OnMemberCheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
			RaiseEvent CheckedChanged(sender, e)
		End Sub
	End Class

	Public Class ToolStripMenuItemArray
		Inherits BaseControlArray

		Public Event Click As EventHandler

		Public Sub New(ByVal Container As IContainer)
			MyBase.New(Container)
		End Sub

		Public Sub SetIndex(ByVal o As ToolStripMenuItem, ByVal Index As Short)
			BaseSetIndex(o, Index)
		End Sub

		Public Function GetIndex(ByVal o As ToolStripMenuItem) As Short
			Return BaseGetIndex(o)
		End Function

		Default Public ReadOnly Property Item(ByVal Index As Short) As ToolStripMenuItem
			Get
				Return CType(BaseGetItem(Index), ToolStripMenuItem)
			End Get
		End Property

		Protected Overrides Sub HookUpControl(ByVal o As Object)
			AddHandler CType(o, ToolStripMenuItem).Click, AddressOf OnMemberClick
		End Sub

		Private Sub OnMemberClick(ByVal sender As Object, ByVal e As EventArgs)
			RaiseEvent Click(sender, e)
		End Sub
	End Class

End Namespace
