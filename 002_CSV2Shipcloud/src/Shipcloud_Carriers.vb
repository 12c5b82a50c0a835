Imports System.Net
Imports Newtonsoft.Json
Imports RestSharp

''' <summary>
''' The carriers the API key may use, from GET /v1/carriers.
''' </summary>
Public Class Shipcloud_Carriers
    ''' <summary>
    ''' Only the failure paths set this. A successful call leaves it unchanged, so it can still hold
    ''' the text of an earlier failure.
    ''' </summary>
    Public ErrorString As String = ""

    ''' <summary>
    ''' One entry a carrier, with at least "name" and "display_name".
    ''' </summary>
    Public Carriers As New List(Of Dictionary(Of String, Object))

    Public Function GetAvailableCarriers() As Boolean
        Log("GetAvailableCarriers()", LogType.Log_Debug)
        Try
            ' This sets TLS 1.2 for the whole process, before any request is sent.
            System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
            Dim tmpRestClient As New RestClient()
            ' APIBase holds only the host part. The scheme is added here, and the request supplies
            ' the resource path.
            tmpRestClient.BaseUrl = New Uri("https://" & My.Settings.APIBase)
            ' The API key is sent as the Basic-auth user name with an empty password.
            tmpRestClient.Authenticator = New RestSharp.Authenticators.HttpBasicAuthenticator(My.Settings.APIKey, "")
            Dim tmpRestRequest As New RestRequest(Method.GET) With {.Resource = "/v1/carriers"}
            Dim tmpRestResponse As IRestResponse = tmpRestClient.Execute(tmpRestRequest)

            ' Only status 200 counts as success. Any other code, including other 2xx codes,
            ' returns False with ErrorString set.
            If tmpRestResponse.StatusCode <> HttpStatusCode.OK Then
                Log("Fehler GetAvailableCarriers(): " & tmpRestResponse.Content & " - " & tmpRestResponse.StatusDescription, LogType.Log_ONLY_TO_FILE)
                ErrorString = If(tmpRestResponse.Content, "") & " Status: " & tmpRestResponse.StatusDescription & " " & tmpRestResponse.ErrorMessage
                Return False
            End If
            ' On success the list is replaced as a whole. On any failure Carriers keeps its
            ' previous contents.
            Carriers = JsonConvert.DeserializeObject(Of List(Of Dictionary(Of String, Object)))(tmpRestResponse.Content)
            Return True
        Catch ex As Exception
            ' Errors such as a failed connection or malformed JSON are logged to file and reported
            ' as False instead of being thrown.
            Log("Exception GetAvailableCarriers(): " & ex.Message, LogType.Log_ONLY_TO_FILE)
            ErrorString = ex.Message
            Return False
        End Try
    End Function
End Class
