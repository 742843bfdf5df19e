Option Strict Off
Option Explicit On

' Stand-in for Microsoft ActiveX Data Objects (ADODB, COM), which can't be had here. The only
' database the program opens through it is the licence database on the vendor's server, and that
' can't be reached: Connection.Open always raises an error, so no command or recordset ever runs
' (Recordset.Open on a connection that is not open raises too) and the callers' error paths decide.

Namespace ADODB

	Public Enum CursorLocationEnum
		adUseClient = 3
	End Enum

	Public Enum CursorTypeEnum
		adOpenStatic = 3
	End Enum

	Public Enum LockTypeEnum
		adLockReadOnly = 1
	End Enum

	Public Enum DataTypeEnum
		adVarWChar = 202
	End Enum

	Public Enum ParameterDirectionEnum
		adParamInput = 1
	End Enum

	Public Class Connection
		Private m_Open As Boolean = False

		Public Sub Open(Optional ByVal ConnectionString As String = "", Optional ByVal UserID As String = "", Optional ByVal Password As String = "", Optional ByVal Options As Integer = -1)
			Throw New InvalidOperationException("The licence database can't be reached.")
		End Sub

		Friend ReadOnly Property IsOpen() As Boolean
			Get
				Return m_Open
			End Get
		End Property
	End Class

	Public Class Parameter
		Public Name As String
		Public Type As DataTypeEnum
		Public Direction As ParameterDirectionEnum
		Public Size As Integer
		Public Value As Object
	End Class

	Public Class Parameters
		Private m_List As New List(Of Parameter)

		Public Sub Append(ByVal Object_Renamed As Parameter)
			m_List.Add(Object_Renamed)
		End Sub
	End Class

	Public Class Command
		Private m_Parameters As New Parameters

		Public Property ActiveConnection() As Connection
		Public Property CommandText() As String

		Public ReadOnly Property Parameters() As Parameters
			Get
				Return m_Parameters
			End Get
		End Property

		Public Function CreateParameter(Optional ByVal Name As String = "", Optional ByVal Type As DataTypeEnum = 0, Optional ByVal Direction As ParameterDirectionEnum = ParameterDirectionEnum.adParamInput, Optional ByVal Size As Integer = 0, Optional ByVal Value As Object = Nothing) As Parameter
			Dim p As New Parameter
			p.Name = Name
			p.Type = Type
			p.Direction = Direction
			p.Size = Size
			p.Value = Value
			Return p
		End Function
	End Class

	Public Class Field
		Public Property Value() As Object
	End Class

	Public Class Fields
		Private m_Fields As New Dictionary(Of String, Field)(StringComparer.OrdinalIgnoreCase)
		Private m_Order As New List(Of Field)

		' By name or by position from 0; a field the recordset does not have is an error.
		Default Public ReadOnly Property Item(ByVal Index As Object) As Field
			Get
				If TypeOf Index Is String Then
					If m_Fields.ContainsKey(CStr(Index)) Then Return m_Fields(CStr(Index))
					Throw New ArgumentException("Item cannot be found in the collection: " & CStr(Index))
				End If
				Return m_Order(CInt(Index))
			End Get
		End Property
	End Class

	Public Class Recordset
		Private m_Open As Boolean = False
		Private m_Fields As New Fields

		Public Property CursorLocation() As CursorLocationEnum

		' Source is a Command (or SQL text with a Connection); either way its connection must be open.
		Public Sub Open(Optional ByVal Source As Object = Nothing, Optional ByVal ActiveConnection As Object = Nothing, Optional ByVal CursorType As CursorTypeEnum = -1, Optional ByVal LockType As LockTypeEnum = -1, Optional ByVal Options As Integer = -1)
			Dim conn As Connection = Nothing
			If TypeOf Source Is Command Then
				conn = CType(Source, Command).ActiveConnection
			ElseIf TypeOf ActiveConnection Is Connection Then
				conn = CType(ActiveConnection, Connection)
			End If
			If conn Is Nothing OrElse Not conn.IsOpen Then Throw New InvalidOperationException("Operation is not allowed when the connection is closed.")
			m_Open = True
		End Sub

		Private Sub CheckOpen()
			If Not m_Open Then Throw New InvalidOperationException("Operation is not allowed when the object is closed.")
		End Sub

		Public ReadOnly Property RecordCount() As Integer
			Get
				CheckOpen()
				Return 0
			End Get
		End Property

		Public ReadOnly Property Fields() As Fields
			Get
				Return m_Fields
			End Get
		End Property

		Public Sub Update()
			CheckOpen()
		End Sub

		Public Sub UpdateBatch()
			CheckOpen()
		End Sub

		Public Sub Close()
			CheckOpen()
			m_Open = False
		End Sub
	End Class

End Namespace
