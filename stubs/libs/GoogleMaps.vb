' Stand-in for the geocoding part of the Google.Maps client library, which no package registry
' here serves. Only the members the program calls. It is a real client: it asks the geocoding
' endpoint named by the appSettings key "GoogleMaps.GeocodingUrl" in the program's config file and
' reads its JSON answer.
Imports System.Configuration
Imports System.Net
Imports Newtonsoft.Json.Linq

Namespace Google.Maps

    ''' <summary>
    ''' The API key every service call signs with.
    ''' </summary>
    Public Class GoogleSigned
        Public Shared Property Universal As GoogleSigned

        Public ReadOnly Property ApiKey As String

        Public Sub New(apiKey As String)
            Me.ApiKey = apiKey
        End Sub

        Public Shared Sub AssignAllServices(signed As GoogleSigned)
            Universal = signed
        End Sub
    End Class

End Namespace

Namespace Google.Maps.[Shared]

    Public Enum LocationType
        Unknown
        Rooftop
        RangeInterpolated
        GeometricCenter
        Approximate
    End Enum

    Public Enum AddressType
        Unknown
        StreetNumber
        Route
        Locality
        PostalCode
        Country
    End Enum

End Namespace

Namespace Google.Maps.Geocoding

    Public Class GeocodingRequest
        Public Property Address As String
        Public Property Sensor As Boolean
        Public Property Region As String
        Public Property Language As String
    End Class

    Public Class AddressComponent
        Public Property LongName As String
        Public Property ShortName As String
        Public Property Types As [Shared].AddressType()
    End Class

    Public Class Geometry
        Public Property LocationType As [Shared].LocationType
    End Class

    Public Class Result
        Public Property AddressComponents As New List(Of AddressComponent)
        Public Property Geometry As New Geometry
    End Class

    Public Class GeocodeResponse
        Public Property Status As String
        Public Property Results As New List(Of Result)
    End Class

    Public Class GeocodingService

        ''' <summary>
        ''' Sends the request and reads the answer. ZERO_RESULTS gives an empty result list; any
        ''' other status than OK throws.
        ''' </summary>
        Public Function GetResponse(request As GeocodingRequest) As GeocodeResponse
            Dim baseUrl As String = ConfigurationManager.AppSettings("GoogleMaps.GeocodingUrl")
            If String.IsNullOrEmpty(baseUrl) Then Throw New ConfigurationErrorsException("The setting GoogleMaps.GeocodingUrl is missing.")
            Dim key As String = If(GoogleSigned.Universal Is Nothing, "", GoogleSigned.Universal.ApiKey)
            Dim url As String = baseUrl & "?address=" & Uri.EscapeDataString(If(request.Address, "")) &
                "&sensor=" & request.Sensor.ToString.ToLower &
                "&region=" & Uri.EscapeDataString(If(request.Region, "")) &
                "&language=" & Uri.EscapeDataString(If(request.Language, "")) &
                "&key=" & Uri.EscapeDataString(key)
            Dim json As String
            Using client As New WebClient With {.Encoding = Text.Encoding.UTF8}
                json = client.DownloadString(url)
            End Using
            Return Parse(json)
        End Function

        Private Shared Function Parse(json As String) As GeocodeResponse
            Dim root As JObject = JObject.Parse(json)
            Dim response As New GeocodeResponse With {.Status = CStr(root("status"))}
            If response.Status = "ZERO_RESULTS" Then Return response
            If response.Status <> "OK" Then Throw New WebException("Geocoding failed: " & response.Status & " " & CStr(root("error_message")))
            For Each item As JObject In root("results")
                Dim result As New Result
                result.Geometry.LocationType = ToEnum(Of [Shared].LocationType)(CStr(item("geometry")("location_type")))
                For Each comp As JObject In item("address_components")
                    result.AddressComponents.Add(New AddressComponent With {
                        .LongName = CStr(comp("long_name")),
                        .ShortName = CStr(comp("short_name")),
                        .Types = comp("types").Select(Function(t) ToEnum(Of [Shared].AddressType)(CStr(t))).ToArray()})
                Next
                response.Results.Add(result)
            Next
            Return response
        End Function

        ''' <summary>
        ''' "ROOFTOP" becomes Rooftop, "postal_code" becomes PostalCode; unknown names become Unknown.
        ''' </summary>
        Private Shared Function ToEnum(Of T As Structure)(name As String) As T
            Dim value As T = Nothing
            If [Enum].TryParse(If(name, "").Replace("_", ""), True, value) Then Return value
            Return Nothing
        End Function
    End Class

End Namespace
