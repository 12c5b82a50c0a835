Imports System.IO
Imports System.Net
Imports System.Security.Cryptography
Imports System.Text
Imports log4net
Imports Newtonsoft.Json.Linq

''' <summary>
''' Members shared by all forms: logging, the data folder, the API key, JSON values, the carrier
''' list, the licence check, the address rating and the update download.
''' </summary>
Public Module modGlobal

    Public Enum LogType
        Log_Debug
        Log_Info
        Log_Warning
        Log_Error
        Log_Critical
        Log_ONLY_TO_FILE
    End Enum

    Public Enum AdressQuality
        GoodQuality
        OKQuality
        OKQualityMultiple
        BadQuality
        BadQualityNoMatch
        BadQualityMultiple
        Unknown
    End Enum

    Private ReadOnly myLogger As ILog = LogManager.GetLogger("CSV2Shipcloud")

    ''' <summary>
    ''' Carriers of the last API check; empty until a check ran.
    ''' </summary>
    Public myShipcloudCarrier As New Shipcloud_Carriers

    Public LicenseStatus As String = ""
    Public LicenseCodeValid As Boolean = False
    Public LicenseDemoActive As Integer = 0
    Public LicenseDemoTime As Date = Date.MinValue

    ''' <summary>
    ''' Writes the text to the log file through log4net (debug lines only where its level allows
    ''' them) and, except for debug and Log_ONLY_TO_FILE lines, adds it to the Protokoll grid of the
    ''' open main window.
    ''' </summary>
    Public Sub Log(ByVal Text As String, ByVal Type As LogType)
        Select Case Type
            Case LogType.Log_Debug
                myLogger.Debug(Text)
            Case LogType.Log_Warning
                myLogger.Warn(Text)
            Case LogType.Log_Error
                myLogger.Error(Text)
            Case LogType.Log_Critical
                myLogger.Fatal(Text)
            Case Else
                myLogger.Info(Text)
        End Select
        If Type = LogType.Log_ONLY_TO_FILE OrElse Type = LogType.Log_Debug Then Return
        Try
            For Each myForm As Form In Application.OpenForms
                Dim myMainForm = TryCast(myForm, frmCSV2Shipcloud)
                If myMainForm IsNot Nothing AndAlso Not myMainForm.InvokeRequired Then
                    myMainForm.lstBoxLog.Rows.Add(Now, Type.ToString.Replace("Log_", ""), Text)
                End If
            Next
        Catch ex As Exception
            myLogger.Warn("Protokoll: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The program's data folder, ending in a separator; created when missing.
    ''' </summary>
    Public Function GetDataDir() As String
        Dim myDir As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "CSV2Shipcloud")
        Directory.CreateDirectory(myDir)
        Return myDir & Path.DirectorySeparatorChar
    End Function

    Public Function GetShippingsXMLPath() As String
        Return GetDataDir() & "shippings.xml"
    End Function

    Public Function GetAdressXMLPath() As String
        Return GetDataDir() & "adresses.xml"
    End Function

    ''' <summary>
    ''' Makes the key active; of an entry "key -- alias" only the key is used.
    ''' </summary>
    Public Sub SetAPIKey(ByVal myKey As String)
        Dim myParts As String() = If(myKey, "").Replace(" -- ", "|").Split("|"c)
        My.Settings.APIKey = myParts(0).Trim
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' The named top-level value of a JSON object as text, or "" when it is missing.
    ''' </summary>
    Public Function GetJsonValue(ByVal Json As String, ByVal Name As String) As String
        Try
            Dim myToken As JToken = JObject.Parse(Json)(Name)
            If myToken Is Nothing OrElse myToken.Type = JTokenType.Null Then Return ""
            Return myToken.ToString
        Catch ex As Exception
            Log("GetJsonValue " & Name & ": " & ex.Message, LogType.Log_ONLY_TO_FILE)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' A stable ID of this computer: a hash of machine name, user and system, in groups of four.
    ''' </summary>
    Public Function GetComputerID() As String
        Dim mySource As String = Environment.MachineName & "|" & Environment.UserName & "|" & Environment.OSVersion.Platform.ToString
        Using myHash As SHA256 = SHA256.Create()
            Dim myHex As String = BitConverter.ToString(myHash.ComputeHash(Encoding.UTF8.GetBytes(mySource))).Replace("-", "").Substring(0, 20)
            Return String.Join("-", Enumerable.Range(0, 5).Select(Function(i) myHex.Substring(i * 4, 4)))
        End Using
    End Function

    ''' <summary>
    ''' Asks the licence server about this computer's ID and fills the License values from its
    ''' answer. True only for a valid licence or a demo that has not expired; any failure is False
    ''' with the reason in LicenseStatus.
    ''' </summary>
    Public Function CheckLicense() As Boolean
        Log("CheckLicense", LogType.Log_Debug)
        LicenseCodeValid = False
        LicenseDemoActive = 0
        LicenseDemoTime = Date.MinValue
        Try
            Dim myAnswer As String
            Using myClient As New WebClient With {.Encoding = Encoding.UTF8}
                myAnswer = myClient.DownloadString(My.Settings.LicenseServerURL & "?computerid=" & Uri.EscapeDataString(GetComputerID()) & "&version=" & Application.ProductVersion)
            End Using
            Dim myLicense As JObject = JObject.Parse(myAnswer)
            LicenseCodeValid = myLicense.Value(Of Boolean?)("valid").GetValueOrDefault(False)
            LicenseDemoActive = myLicense.Value(Of Integer?)("demo_active").GetValueOrDefault(0)
            LicenseDemoTime = myLicense.Value(Of Date?)("valid_until").GetValueOrDefault(Date.MinValue)
            LicenseStatus = If(myLicense.Value(Of String)("status"), "")
            Return LicenseCodeValid OrElse (LicenseDemoActive = 1 AndAlso LicenseDemoTime > Now)
        Catch ex As Exception
            Log("CheckLicense: " & ex.Message, LogType.Log_Error)
            LicenseStatus = "Lizenz konnte nicht geprüft werden: " & ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Rates an address through the geocoder the way the edit dialog's address check does.
    ''' </summary>
    Public Function QualifyAdress(ByVal Street As String, ByVal StreetNo As String, ByVal ZIP As String, ByVal City As String, ByVal Country As String) As AdressQuality
        Try
            Google.Maps.GoogleSigned.AssignAllServices(New Google.Maps.GoogleSigned(My.Settings.GeocodingAPIKey))
            Dim request As New Google.Maps.Geocoding.GeocodingRequest()
            request.Address = Street & " " & StreetNo & ", " & ZIP & " " & City & ", " & Country
            request.Sensor = False
            request.Region = "de"
            request.Language = "de"
            Dim result As Google.Maps.Geocoding.GeocodeResponse = (New Google.Maps.Geocoding.GeocodingService()).GetResponse(request)
            If result.Results.Count = 0 Then Return AdressQuality.BadQualityNoMatch
            If result.Results.Count > 3 Then Return AdressQuality.BadQualityMultiple
            Select Case result.Results.First.Geometry.LocationType
                Case Google.Maps.Shared.LocationType.Rooftop
                    Return If(result.Results.Count = 1, AdressQuality.GoodQuality, AdressQuality.OKQualityMultiple)
                Case Google.Maps.Shared.LocationType.RangeInterpolated
                    Return AdressQuality.GoodQuality
                Case Google.Maps.Shared.LocationType.GeometricCenter
                    Return AdressQuality.OKQuality
                Case Else
                    Return AdressQuality.BadQuality
            End Select
        Catch ex As Exception
            Log("QualifyAdress: " & ex.Message, LogType.Log_Error)
            Return AdressQuality.Unknown
        End Try
    End Function

    ''' <summary>
    ''' Downloads the setup from the download address and starts it.
    ''' </summary>
    Public Sub DownloadAndInstallUpdate()
        Log("DownloadAndInstallUpdate", LogType.Log_Info)
        Dim mySetup As String = Path.Combine(Path.GetTempPath(), "CSV2Shipcloud_Setup.exe")
        If File.Exists(mySetup) Then File.Delete(mySetup)
        My.Computer.Network.DownloadFile(My.Settings.UpdateDownloadURL, mySetup)
        Process.Start(mySetup)
    End Sub

End Module
