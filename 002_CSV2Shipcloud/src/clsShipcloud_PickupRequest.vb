' Sends a carrier pickup request as JSON to a REST API and leaves the outcome on the instance.
' PickupRequestByCarrier copies its arguments into the private fields, then CreateJSON reads those
' fields to build the request body, so the fields must be set before the body is built. The reply
' text, success flag and error text stay in the public fields for the caller to read once the call
' returns.
#Region "Imports"

Imports System.Net
Imports System.Text
Imports RestSharp
Imports Google.Maps.Geocoding
Imports Kent.Boogaart.KBCsv
Imports ArgsReading

#End Region ' Imports

Public Class clsShipcloud_PickupRequest
    ''' <summary>
    ''' Written only on failure, so after a later successful call it still holds the previous error
    ''' text.
    ''' </summary>
    Public ErrorString As String
    Public Success As Boolean
    Public Shipcloud_Response As String

    Dim Carrier As String
    Dim [Earliest] As Date
    Dim Latest As Date

    Private Function CreateJSON() As String

        Log("CreateJSON()", LogType.Log_Debug)

        Dim myStringBuilder As New StringBuilder()
        Dim ThisTempStr As String

        Try
            With myStringBuilder
                .AppendLine("{")
                ' Trims the carrier and strips double quotes, so a quote in the name cannot close
                ' the JSON string early.
                .AppendLine("   ""carrier"": """ & Carrier.Trim.Replace("""", "") & """,")
                .AppendLine("   ""pickup_time"": {")
                ' The zzz specifier appends the local UTC offset, so 14:30 in a zone one hour
                ' ahead becomes T14:30:00+01:00.
                .AppendLine("       ""earliest"": """ & Earliest.ToString("yyyy-MM-ddTHH:mm:sszzz") & """,")
                ThisTempStr = "       ""latest"": """ & Latest.ToString("yyyy-MM-ddTHH:mm:sszzz") & """"
                .AppendLine(ThisTempStr)
                ' The first brace closes pickup_time and the second closes the root object.
                .AppendLine("}")
                .AppendLine("}")
            End With

        Catch ex As Exception
            ' On failure the partly built JSON is logged here and is still returned to the caller.
            Log("CreateJSON Error: " & ex.Message, LogType.Log_Error)
            Log("JSON: " & myStringBuilder.ToString().Replace(vbNewLine, " "), LogType.Log_Error)
        End Try

        Log("JSON: " & myStringBuilder.ToString().Replace(vbNewLine, " "), LogType.Log_Debug)

        Return myStringBuilder.ToString()
    End Function

    Public Function PickupRequestByCarrier(txtCarrier As String, datetimeEarliest As Date, datetimeLatest As Date) As Boolean
        Log("GetAvailableCarriers()", LogType.Log_Debug)

        Try

            ' This setting is process-wide, so every later connection in the program also uses TLS
            ' 1.2.
            System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12

            Dim BaseUri As New Uri("https://" & My.Settings.APIBase)

            Dim tmpRestClient As New RestClient()
            tmpRestClient.BaseUrl = BaseUri
            ' The API key is sent as the basic-auth user name with an empty password.
            tmpRestClient.Authenticator = New RestSharp.Authenticators.HttpBasicAuthenticator(My.Settings.APIKey, "")

            Dim tmpRestRequest As New RestRequest(Method.POST) With {.Resource = "/v1/pickup_requests"}
            tmpRestRequest.AddParameter("Affiliate-ID", "YOUR_AFFILIATE_ID", ParameterType.HttpHeader)

            ' These fields must be set before CreateJSON runs, because it reads them to build the
            ' body.
            Me.Carrier = txtCarrier
            Me.[Earliest] = datetimeEarliest
            Me.Latest = datetimeLatest

            Dim JsonBody As String = CreateJSON()
            tmpRestRequest.AddParameter("application/json", JsonBody, ParameterType.RequestBody)

            Dim tmpRestResponse As IRestResponse = tmpRestClient.Execute(tmpRestRequest)

            ' The reply is stored before the checks, so callers can read it when the request fails
            ' too.
            Me.Shipcloud_Response = tmpRestResponse.Content

            ' Counts as failed if the reply text contains "err" or "access denied" in any case, or
            ' the status is an HTTP error or no reply came at all (the network error's text is then
            ' part of the error).
            If tmpRestResponse.Content.ToString.ToLower.Contains("err") Or tmpRestResponse.Content.ToString.ToLower.Contains("access denied") Or Not tmpRestResponse.IsSuccessful Then
                Log("Fehler GetAvailableCarriers(): " & tmpRestResponse.Content & " - " & tmpRestResponse.StatusDescription, LogType.Log_ONLY_TO_FILE)
                Me.ErrorString = tmpRestResponse.Content & tmpRestResponse.ErrorMessage & " Status: " & tmpRestResponse.StatusDescription

                Me.Success = False
                Return False
            End If

            Me.Success = True
            Return True

        Catch ex As Exception
            ' Exceptions from building or sending the request end here, and the method returns
            ' False instead of throwing.
            Log("Exception PickupRequestByCarrier(): " & ex.Message, LogType.Log_ONLY_TO_FILE)
            Me.ErrorString = ex.Message
            Me.Success = False
            Return False
        End Try


    End Function
End Class
