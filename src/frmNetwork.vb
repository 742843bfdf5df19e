Option Strict Off
Option Explicit On
Imports RestSharp
Friend Class frmNetwork
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Posts params as form fields to url and returns the reply's body. The scheme and host come
    ''' from Preferences\ServerURL, whose default is the url's own, so a run can point the program
    ''' at another server (e.g. http://127.0.0.1:8765); path and query stay as the caller wrote them.
    ''' A failed connection raises its error to the caller's handler.
    ''' </summary>
    Public Function Post(ByVal url As String, ByVal params As Dictionary(Of String, String)) As String
        Dim oUri As New Uri(url)
        Dim sServer As String
        Dim client As RestClient
        Dim request As RestRequest
        Dim response As IRestResponse
        Dim param As KeyValuePair(Of String, String)

        sServer = GetSetting(Get_sVersion(), "Preferences", "ServerURL", oUri.GetLeftPart(UriPartial.Authority))
        writeLogItem("frmNetwork.Post - " & sServer & oUri.AbsolutePath, False)

        client = New RestClient(sServer)
        request = New RestRequest(oUri.PathAndQuery, Method.POST)
        For Each param In params
            request.AddParameter(param.Key, param.Value)
        Next
        response = client.Execute(request)
        If Not response.ErrorException Is Nothing Then
            Throw response.ErrorException
        End If
        Post = response.Content
    End Function
End Class
