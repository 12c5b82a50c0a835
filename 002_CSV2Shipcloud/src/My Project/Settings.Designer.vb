Option Strict On
Option Explicit On

Namespace My

    'HINWEIS: Diese Datei wird automatisch generiert und darf nicht direkt bearbeitet werden.
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

#Region "Automatische My.Settings-Speicherfunktion"
        Private Shared addedHandler As Boolean

        Private Shared addedHandlerLockObject As New Object

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Shared Sub AutoSaveSettings(sender As Global.System.Object, e As Global.System.EventArgs)
            If My.Application.SaveMySettingsOnExit Then
                My.Settings.Save()
            End If
        End Sub
#End Region

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
                Return defaultInstance
            End Get
        End Property


        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("api.shipcloud.io")>
        Public Property APIBase() As String
            Get
                Return CType(Me("APIBase"), String)
            End Get
            Set
                Me("APIBase") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property APIKey() As String
            Get
                Return CType(Me("APIKey"), String)
            End Get
            Set
                Me("APIKey") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Arbeitsverzeichnis() As String
            Get
                Return CType(Me("Arbeitsverzeichnis"), String)
            End Get
            Set
                Me("Arbeitsverzeichnis") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("1")>
        Public Property AskForData() As Integer
            Get
                Return CType(Me("AskForData"), Integer)
            End Get
            Set
                Me("AskForData") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Ausgabeverzeichnis() As String
            Get
                Return CType(Me("Ausgabeverzeichnis"), String)
            End Get
            Set
                Me("Ausgabeverzeichnis") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property AutoOpen() As Boolean
            Get
                Return CType(Me("AutoOpen"), Boolean)
            End Get
            Set
                Me("AutoOpen") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property AutoPrint() As Boolean
            Get
                Return CType(Me("AutoPrint"), Boolean)
            End Get
            Set
                Me("AutoPrint") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property Autostart() As Boolean
            Get
                Return CType(Me("Autostart"), Boolean)
            End Get
            Set
                Me("Autostart") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("true")>
        Public Property create_shipping_label() As String
            Get
                Return CType(Me("create_shipping_label"), String)
            End Get
            Set
                Me("create_shipping_label") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("UTF-8")>
        Public Property CSVImpEncoding() As String
            Get
                Return CType(Me("CSVImpEncoding"), String)
            End Get
            Set
                Me("CSVImpEncoding") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property CSVInHeader() As String
            Get
                Return CType(Me("CSVInHeader"), String)
            End Get
            Set
                Me("CSVInHeader") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("UTF-8")>
        Public Property CSVOutEncoding() As String
            Get
                Return CType(Me("CSVOutEncoding"), String)
            End Get
            Set
                Me("CSVOutEncoding") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("shipcloud_<YYYY><MM><DD>.csv")>
        Public Property CSVOutFileFormat() As String
            Get
                Return CType(Me("CSVOutFileFormat"), String)
            End Get
            Set
                Me("CSVOutFileFormat") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("<REFERENCE_NUMBER>;<CARRIER>;<TRACKING_NUMBER>;<TRACKING_URL>;<PRICE>")>
        Public Property CSVOutFormat() As String
            Get
                Return CType(Me("CSVOutFormat"), String)
            End Get
            Set
                Me("CSVOutFormat") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("reference_number;carrier;tracking_number;tracking_url;price")>
        Public Property CSVOutHeader() As String
            Get
                Return CType(Me("CSVOutHeader"), String)
            End Get
            Set
                Me("CSVOutHeader") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property DefaultFromCareOf() As String
            Get
                Return CType(Me("DefaultFromCareOf"), String)
            End Get
            Set
                Me("DefaultFromCareOf") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property DefaultFromCity() As String
            Get
                Return CType(Me("DefaultFromCity"), String)
            End Get
            Set
                Me("DefaultFromCity") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property DefaultFromCompany() As String
            Get
                Return CType(Me("DefaultFromCompany"), String)
            End Get
            Set
                Me("DefaultFromCompany") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property DefaultFromCountry() As String
            Get
                Return CType(Me("DefaultFromCountry"), String)
            End Get
            Set
                Me("DefaultFromCountry") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property DefaultFromFirstName() As String
            Get
                Return CType(Me("DefaultFromFirstName"), String)
            End Get
            Set
                Me("DefaultFromFirstName") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property DefaultFromLastName() As String
            Get
                Return CType(Me("DefaultFromLastName"), String)
            End Get
            Set
                Me("DefaultFromLastName") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property DefaultFromPhone() As String
            Get
                Return CType(Me("DefaultFromPhone"), String)
            End Get
            Set
                Me("DefaultFromPhone") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property DefaultFromState() As String
            Get
                Return CType(Me("DefaultFromState"), String)
            End Get
            Set
                Me("DefaultFromState") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property DefaultFromStreet() As String
            Get
                Return CType(Me("DefaultFromStreet"), String)
            End Get
            Set
                Me("DefaultFromStreet") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property DefaultFromStreetNo() As String
            Get
                Return CType(Me("DefaultFromStreetNo"), String)
            End Get
            Set
                Me("DefaultFromStreetNo") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property DefaultFromUsed() As Boolean
            Get
                Return CType(Me("DefaultFromUsed"), Boolean)
            End Get
            Set
                Me("DefaultFromUsed") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property DefaultFromZIP() As String
            Get
                Return CType(Me("DefaultFromZIP"), String)
            End Get
            Set
                Me("DefaultFromZIP") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Eingabeverzeichnis() As String
            Get
                Return CType(Me("Eingabeverzeichnis"), String)
            End Get
            Set
                Me("Eingabeverzeichnis") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property FilterMail() As String
            Get
                Return CType(Me("FilterMail"), String)
            End Get
            Set
                Me("FilterMail") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property GeocodingAPIKey() As String
            Get
                Return CType(Me("GeocodingAPIKey"), String)
            End Get
            Set
                Me("GeocodingAPIKey") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Property GridColumnIndexes() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("GridColumnIndexes"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("GridColumnIndexes") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property HoldOnError() As Boolean
            Get
                Return CType(Me("HoldOnError"), Boolean)
            End Get
            Set
                Me("HoldOnError") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("2")>
        Public Property LabelGeneration() As Integer
            Get
                Return CType(Me("LabelGeneration"), Integer)
            End Get
            Set
                Me("LabelGeneration") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property LastPickupcarrier() As String
            Get
                Return CType(Me("LastPickupcarrier"), String)
            End Get
            Set
                Me("LastPickupcarrier") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("https://vendor.example/csv2shipcloud/license")>
        Public Property LicenseServerURL() As String
            Get
                Return CType(Me("LicenseServerURL"), String)
            End Get
            Set
                Me("LicenseServerURL") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property MappingFile() As String
            Get
                Return CType(Me("MappingFile"), String)
            End Get
            Set
                Me("MappingFile") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property MinAutoQuality() As Integer
            Get
                Return CType(Me("MinAutoQuality"), Integer)
            End Get
            Set
                Me("MinAutoQuality") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property MustUpgrade() As Boolean
            Get
                Return CType(Me("MustUpgrade"), Boolean)
            End Get
            Set
                Me("MustUpgrade") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property OwnScript() As String
            Get
                Return CType(Me("OwnScript"), String)
            End Get
            Set
                Me("OwnScript") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property OwnScriptBeforeImport() As String
            Get
                Return CType(Me("OwnScriptBeforeImport"), String)
            End Get
            Set
                Me("OwnScriptBeforeImport") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property OwnScriptParam() As String
            Get
                Return CType(Me("OwnScriptParam"), String)
            End Get
            Set
                Me("OwnScriptParam") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property OwnScriptSync() As Integer
            Get
                Return CType(Me("OwnScriptSync"), Integer)
            End Get
            Set
                Me("OwnScriptSync") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("30000")>
        Public Property OwnScriptTimeout() As Integer
            Get
                Return CType(Me("OwnScriptTimeout"), Integer)
            End Get
            Set
                Me("OwnScriptTimeout") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property PackstationAuto() As Boolean
            Get
                Return CType(Me("PackstationAuto"), Boolean)
            End Get
            Set
                Me("PackstationAuto") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property PrintCustom() As String
            Get
                Return CType(Me("PrintCustom"), String)
            End Get
            Set
                Me("PrintCustom") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property PrinterOption() As String
            Get
                Return CType(Me("PrinterOption"), String)
            End Get
            Set
                Me("PrinterOption") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property PrintSetting() As Integer
            Get
                Return CType(Me("PrintSetting"), Integer)
            End Get
            Set
                Me("PrintSetting") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("5000")>
        Public Property ScanInterval() As Integer
            Get
                Return CType(Me("ScanInterval"), Integer)
            End Get
            Set
                Me("ScanInterval") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property Scanmode() As Boolean
            Get
                Return CType(Me("Scanmode"), Boolean)
            End Get
            Set
                Me("Scanmode") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property SelectedPrinter() As String
            Get
                Return CType(Me("SelectedPrinter"), String)
            End Get
            Set
                Me("SelectedPrinter") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property SettingsVersion() As String
            Get
                Return CType(Me("SettingsVersion"), String)
            End Get
            Set
                Me("SettingsVersion") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property StreetNumberAuto() As Boolean
            Get
                Return CType(Me("StreetNumberAuto"), Boolean)
            End Get
            Set
                Me("StreetNumberAuto") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("\d+\s*[a-zA-Z]?$")>
        Public Property StreetNumberRegexp() As String
            Get
                Return CType(Me("StreetNumberRegexp"), String)
            End Get
            Set
                Me("StreetNumberRegexp") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property TrimValues() As Boolean
            Get
                Return CType(Me("TrimValues"), Boolean)
            End Get
            Set
                Me("TrimValues") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("https://vendor.example/csv2shipcloud/version.txt")>
        Public Property UpdateCheckURL() As String
            Get
                Return CType(Me("UpdateCheckURL"), String)
            End Get
            Set
                Me("UpdateCheckURL") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("https://vendor.example/csv2shipcloud/setup.exe")>
        Public Property UpdateDownloadURL() As String
            Get
                Return CType(Me("UpdateDownloadURL"), String)
            End Get
            Set
                Me("UpdateDownloadURL") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property UseGeocoding() As Boolean
            Get
                Return CType(Me("UseGeocoding"), Boolean)
            End Get
            Set
                Me("UseGeocoding") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property UseMapping() As Boolean
            Get
                Return CType(Me("UseMapping"), Boolean)
            End Get
            Set
                Me("UseMapping") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property UseOwnScript() As Boolean
            Get
                Return CType(Me("UseOwnScript"), Boolean)
            End Get
            Set
                Me("UseOwnScript") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property UseOwnScriptBeforeImport() As Boolean
            Get
                Return CType(Me("UseOwnScriptBeforeImport"), Boolean)
            End Get
            Set
                Me("UseOwnScriptBeforeImport") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute(";")>
        Public Property ValueSeparatorCSVIn() As String
            Get
                Return CType(Me("ValueSeparatorCSVIn"), String)
            End Get
            Set
                Me("ValueSeparatorCSVIn") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>
        Friend ReadOnly Property Settings() As Global.CSV2Shipcloud.My.MySettings
            Get
                Return Global.CSV2Shipcloud.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
