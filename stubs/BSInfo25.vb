Option Strict Off
Option Explicit On

' Stand-in for the licence component BSInfo25 (BSInstallInfo: the install dates and time-based
' licence check it keeps hidden on the machine). It ALWAYS REFUSES: it holds no install data and
' validates nothing. CheckTValid answers False and leaves its ByRef values 0; the two install-date
' reads can't reach the component's install-date store and raise an error, so a caller's error
' path decides (their False would read as "no date yet: start a time-based licence").

Namespace BSInfo25

	Public Class BSInstallInfo

		Public Function getHiddenInstallDate(ByVal sVersion As String, ByRef lTDayLimit As Object, ByRef lInstallDate As Object, ByRef lTTempDate As Object, ByVal sToken As String) As Boolean
			Throw New InvalidOperationException("The licence component's install-date store can't be reached.")
		End Function

		Public Function get_Reg_LM_Install_date(ByRef lTDayLimit As Object, ByVal sVersion As String, ByRef lTimeFromSub As Object, ByVal sToken As String) As Boolean
			Throw New InvalidOperationException("The licence component's install-date store can't be reached.")
		End Function

		Public Function CheckTValid(ByVal sVersion As String, ByRef lNumDays As Integer, ByVal dInstallDate As Object, ByVal sToken As String) As Boolean
			lNumDays = 0
			Return False
		End Function

	End Class

End Namespace
