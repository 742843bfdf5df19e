Option Strict Off
Option Explicit On
Module modTempEncrypt
  ''' <summary>
  ''' Returns text unchanged and ignores both pw and type_of.
  ''' </summary>
  Public Function Encrypt(ByRef text As String, ByRef pw As String, ByRef type_of As Boolean) As String
    Encrypt = text
  End Function
End Module
