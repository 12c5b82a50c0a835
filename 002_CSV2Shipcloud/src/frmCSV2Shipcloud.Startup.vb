' Startup and output logic of the main form. On load it configures logging, upgrades the saved
' settings and copies them into the controls. It moves a shippings XML file from the working
' directory to the path from GetShippingsXMLPath, loads that file into the data set, restores the
' grid column order, and then starts or stops the timer according to the autostart setting. Folder
' pickers and text-change handlers write paths back into My.Settings. UpdateCheck asks an update
' URL for a version string and may install it. WriteOutCSV writes one line per shipping to a CSV
' file whose name and content come from placeholder templates in the settings.
Imports ArgsReading
Imports Google.Maps
Imports Kent.Boogaart.KBCsv
Imports Newtonsoft.Json
Imports RestSharp
Imports System.Collections.Specialized
Imports System.ComponentModel
Imports System.IO
Imports System.IO.Ports
Imports System.Linq.Expressions
Imports System.Net
Imports System.Net.Mail
Imports System.Text
Imports System.Threading
Imports System.Xml
Partial Public Class frmCSV2Shipcloud
    Inherits System.Windows.Forms.Form

    Private myMapping As New clsMapping

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Stores the grid order as strings, where the array position is the display position and the
    ''' value is the column index. Example: if columns 0, 1 and 2 have display indexes 1, 2 and 0,
    ''' the array becomes {"2","0","1"}. LoadColumnOrder reads that array back.
    ''' </summary>
    Private Sub SaveColumnOrder()
        Try
            Dim myColumnOrderIndexes(grdLabels.ColumnCount - 1) As String
            For i As Integer = 0 To grdLabels.ColumnCount - 1
                Dim c As DataGridViewColumn = grdLabels.Columns(i)
                myColumnOrderIndexes(c.DisplayIndex) = i.ToString
            Next
            ' A fresh collection replaces the stored one, so entries from earlier saves do not
            ' pile up.
            My.Settings.GridColumnIndexes = New StringCollection()
            My.Settings.GridColumnIndexes.AddRange(myColumnOrderIndexes)
        Catch ex As Exception
            Log("SaveColumnOrder: " & ex.Message, LogType.Log_Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Walks the saved list from display position 0 upwards and gives each listed column that
    ''' position. Positions are set in ascending order, so columns placed earlier keep their slots
    ''' while later ones move in behind them. If nothing was saved, the grid keeps its designer
    ''' order. A saved index that no longer exists throws, which stops the remaining moves and is
    ''' only logged as a warning.
    ''' </summary>
    Private Sub LoadColumnOrder()
        Try
            Dim myColumnOrderIndexes As StringCollection = My.Settings.GridColumnIndexes
            If Not IsNothing(myColumnOrderIndexes) Then
                For i As Integer = 0 To myColumnOrderIndexes.Count - 1
                    Dim colIndex As Integer = CInt(myColumnOrderIndexes(i))
                    grdLabels.Columns(colIndex).DisplayIndex = i
                Next
            End If
        Catch ex As Exception
            Log("LoadColumnOrder: " & ex.Message, LogType.Log_Warning)
        End Try
    End Sub

    Private Sub cmdInput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInput.Click
        ' A stored path the dialog rejects must not stop the dialog from opening, so any failure
        ' here is ignored.
        Try
            FolderBrowserDialog1.SelectedPath = txtInput.Text
        Catch ex As Exception
        End Try
        If FolderBrowserDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            txtInput.Text = FolderBrowserDialog1.SelectedPath
            My.Settings.Eingabeverzeichnis = txtInput.Text
        End If
    End Sub

    ''' <summary>
    ''' Sends the running version, host name, startup flag and computer ID as a query string and
    ''' expects a bare version string in reply. Every failure is only logged, and the form keeps
    ''' running on the current version.
    ''' </summary>
    Public Function UpdateCheck(ShowMessage As Boolean) As Boolean
        Log("UpdateCheck", LogType.Log_Debug)

        Dim myProductVersion As String = Application.ProductVersion
        Try
            Dim myUpdateVersion As String 'Neue Version
            myUpdateVersion = (New WebClient).DownloadString(My.Settings.UpdateCheckURL & "?version=" & myProductVersion & "&host=" & Dns.GetHostName() & "&startup=" & ShowMessage & "&computerid=" & GetComputerID()).Trim()
            Log("UpdateVersion: " & myUpdateVersion, LogType.Log_Debug)
            If myUpdateVersion.Trim.Length() < 12 And myUpdateVersion.Trim.Length > 6 And myProductVersion <> myUpdateVersion Then
                Try
                    Dim myUpdateVersionInt As Version
                    Dim myProductVersionInt As Version
                    ' Text that is not a valid version makes the Version constructor throw, and
                    ' the inner handler logs it as an update error.
                    myUpdateVersionInt = New Version(myUpdateVersion)
                    myProductVersionInt = New Version(myProductVersion)

                    If myUpdateVersionInt > myProductVersionInt Then
                        Me.Text = "Shipcloud MultiCarrierClient Version " & Me.ProductVersion & " - NEUE VERSION VERFÜGBAR: " & myUpdateVersion
                        Log("Neue Version verfügbar: " & myUpdateVersion, LogType.Log_Info)
                        If ShowMessage Then
                            If MsgBox("Neue Programmversion gefunden. Soll automatisch auf die neue Version aktualisiert werden?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Update gefunden") = MsgBoxResult.Yes Then
                                Try
                                    DownloadAndInstallUpdate()
                                Catch ex As Exception
                                    Log("Error Autoupdate: " & Err.Description, LogType.Log_Error)
                                End Try
                            End If
                        End If
                    End If
                    ' A newer major or minor release, e.g. 1.3.0.0 against 1.2.0.0, forces
                    ' installation without asking, even when ShowMessage is False, and then closes
                    ' the form.
                    If myUpdateVersionInt >= New Version(myProductVersionInt.Major, myProductVersionInt.Minor + 1) Then

                        'Major release
                        MsgBox("Ein Update von MultiCarrierClient ist notwendig, neue Version wird jetzt installiert!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
                        DownloadAndInstallUpdate()
                        Me.Close()
                    End If
                Catch ex As Exception
                    Log("Error Update: " & ex.Message, LogType.Log_Error)
                End Try

            End If
        Catch WebEx As Exception
            Log("Fehler beim Versionscheck: " & WebEx.Message, LogType.Log_Debug)
        End Try
    End Function
    ''' <summary>
    ''' The order matters. Logging is configured first so the following Log calls have a
    ''' configuration, and the settings upgrade runs before any My.Settings value is read into a
    ''' control.
    ''' </summary>
    Private Sub frmJTL2Shipcloud_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            log4net.Config.XmlConfigurator.Configure()
        Catch ex As Exception
            MsgBox("Logging konnte nicht aktiviert werden! Wurde die Installation korrekt durchgeführt?", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Kritischer Fehler")
        End Try
        Me.Text = "Shipcloud MultiCarrierClient - Version " & Me.ProductVersion
        Log("Start Shipcloud MultiCarrierClient Version " & Me.ProductVersion, LogType.Log_Info)
        Try
            UpgradeMySetings()
        Catch ex As Exception
            Log("Error bei Settingsupgrade: " & ex.Message, LogType.Log_Critical)
        End Try
        txtComputerID.Text = GetComputerID()
        ' Prüfen, ob das Programm bereits läuft.
        Dim mut As New Mutex(False, "ShipcloudMCC")
        If mut.WaitOne(0, False) = False Then
            Log("Already running...", LogType.Log_Info)
        End If
        txtScanInterval.Text = My.Settings.ScanInterval
        txtInput.Text = My.Settings.Eingabeverzeichnis
        txtOutput.Text = My.Settings.Ausgabeverzeichnis
        txtArbeitsverzeichnis.Text = My.Settings.Arbeitsverzeichnis
        chkAutostart.Checked = My.Settings.Autostart
        chkAutoOpen.Checked = My.Settings.AutoOpen
        RestoreAPIKeys()
        cmbPrintOption.Text = My.Settings.PrinterOption
        txtGeocodingAPIKey.Text = My.Settings.GeocodingAPIKey
        If My.Settings.UseGeocoding = True Then
            chkAutoAdressCheck.CheckState = CheckState.Checked
        Else
            chkAutoAdressCheck.CheckState = CheckState.Unchecked
        End If

        Try
            ' One-time migration of a shippings.xml in the current directory. If the target path
            ' has no file yet, the file is copied there. In both cases the local file is then
            ' deleted, so an existing target is never overwritten.
            If File.Exists("shippings.xml") Then
                Log("File.Exists(""shippings.xml"") = True", LogType.Log_Info)
                If File.Exists(GetShippingsXMLPath()) = False Then
                    File.Copy("shippings.xml", GetShippingsXMLPath)
                    Try
                        Log("Move => " & GetShippingsXMLPath(), LogType.Log_Info)
                        File.Delete("shippings.xml")
                    Catch datException As Exception
                        Log(datException.Message, LogType.Log_Error)
                    End Try
                Else
                    Try
                        Log("File.Delete(""shippings.xml"") = True", LogType.Log_Info)
                        File.Delete("shippings.xml")
                    Catch datException As Exception
                        Log(datException.Message, LogType.Log_Error)
                    End Try
                End If
            End If
            ' The data set is filled from the target path only if a file exists there, so a first
            ' start begins with an empty table. Read errors are logged and the form starts anyway.
            If File.Exists(GetShippingsXMLPath()) Then
                DataSetShippings.ReadXml(GetShippingsXMLPath)

            End If
        Catch ex As Exception
            Log("Fehler: Tabelle konnte nicht geladen werden!", LogType.Log_Error)
            Log(ex.Message, LogType.Log_Error)
        End Try

        LoadColumnOrder()
        Try
            ' The mere existence of this marker file in the working directory hides the Price
            ' column.
            If File.Exists("Shipcloud1.opt") Then
                Log("Shipcloud1.opt => True", LogType.Log_Debug)
                grdLabels.Columns("Price").Visible = False
            End If
        Catch ex As Exception
        End Try

        ' Any exception in this block silently skips all later control assignments. An
        ' out-of-range MinAutoQuality index, for example, leaves the CSV and mapping fields blank.
        ' The timer setup after the block still runs.
        Try
            chkAutodruck.Checked = My.Settings.AutoPrint
            GetSettingAskForData()
            If My.Settings.PackstationAuto = True Then
                chkPackstationAuto.Checked = True
            Else
                chkPackstationAuto.Checked = False
            End If

            If My.Settings.StreetNumberAuto = True Then
                chkStreetNumberAuto.Checked = True
                txtStreetNumberRegexp.Enabled = True
            Else
                chkStreetNumberAuto.Checked = False
                txtStreetNumberRegexp.Enabled = False
            End If

            txtStreetNumberRegexp.Text = My.Settings.StreetNumberRegexp
            chkOwnScriptBeforeImport.Checked = My.Settings.UseOwnScriptBeforeImport
            ' Stored codes: 1 selects the print dialog, 2 printer selection, 3 the custom print
            ' command, and any other value the default option.
            If My.Settings.PrintSetting = 2 Then
                rdiDruckerwahl.Checked = True
            ElseIf My.Settings.PrintSetting = 1 Then
                rdiDruckdialog.Checked = True
            ElseIf My.Settings.PrintSetting = 3 Then
                rdiDruckCustom.Checked = True
            Else
                rdiDruckDefault.Checked = True
            End If
            If My.Settings.Scanmode Then
                chkScanmode.Checked = True
            Else
                chkScanmode.Checked = False
            End If
            PopulateInstalledPrintersCombo()
            txtDruckCustom.Text = My.Settings.PrintCustom
            txtValueSeparatorCSVIn.Text = My.Settings.ValueSeparatorCSVIn
            If My.Settings.UseOwnScript Then
                chkOwnScript.Checked = True
            End If
            txtOwnScriptProgram.Text = My.Settings.OwnScript
            txtOwnScriptParam.Text = My.Settings.OwnScriptParam
            If My.Settings.UseOwnScript Then
                chkOwnScript.Checked = True
            End If
            ' Only 0 means asynchronous; every other stored value selects synchronous execution of
            ' the own script.
            If My.Settings.OwnScriptSync = 0 Then
                rdiOwnScriptAsync.Checked = True
            Else
                rdiOwnScriptSync.Checked = True
            End If
            txtTimeoutOwnScript.Text = My.Settings.OwnScriptTimeout
            If My.Settings.HoldOnError Then
                chkHoldOnError.Checked = True
            End If
            If My.Settings.TrimValues Then
                chkTrimValues.Checked = True
            Else
                chkTrimValues.Checked = False
            End If

            ' LabelGeneration 2 selects manual label creation; any other value selects the ignore
            ' option.
            If My.Settings.LabelGeneration = 2 Then
                rdiLabelerstellungManual2.Checked = True
            Else
                rdiLabelerstellungIgnore0.Checked = True
            End If

            If My.Settings.UseMapping Then
                chkUseMappingFile.Checked = True
            Else
                chkUseMappingFile.Checked = False
            End If

            If My.Settings.DefaultFromUsed Then
                chkUseDefaultFrom.Checked = True
            Else
                chkUseDefaultFrom.Checked = False
            End If


            txtMappingfile.Text = My.Settings.MappingFile
            ' Runs after txtMappingfile is filled, because RefreshMapping is called only once the
            ' mapping file name is in place.
            RefreshMapping()
            cmbMinQuality.SelectedIndex = My.Settings.MinAutoQuality
            txtMailFilter.Text = My.Settings.FilterMail
            txtOwnScriptBeforeImport.Text = My.Settings.OwnScriptBeforeImport

            txtCSVOutFilename.Text = My.Settings.CSVOutFileFormat
            txtCSVOutHeader.Text = My.Settings.CSVOutHeader
            txtCSVOutFormat.Text = My.Settings.CSVOutFormat
            txtCSVInHeader.Text = My.Settings.CSVInHeader
            cmboCSVOutKodierung.Text = My.Settings.CSVOutEncoding
            cmboCSVImpKodierung.Text = My.Settings.CSVImpEncoding
            ' Without an API key, the third tab (index 2) is shown so the key can be entered
            ' first.
            If txtAPIKey.Text = "" Then
                tabTabmain.SelectTab(2)
            End If
        Catch ex As Exception

        End Try
        ' This runs outside the settings block, so the timer state always follows the Autostart
        ' setting, even if restoring the controls failed.
        If My.Settings.Autostart Then
            EnableTimer()
        Else
            DisableTimer()
        End If
    End Sub

    Private Sub cmdOutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOutput.Click
        Try
            FolderBrowserDialog1.SelectedPath = txtOutput.Text
        Catch ex As Exception
        End Try
        If FolderBrowserDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            txtOutput.Text = FolderBrowserDialog1.SelectedPath
            My.Settings.Ausgabeverzeichnis = txtOutput.Text
        End If
    End Sub


    Private Sub txtInput_TextChanged(sender As Object, e As EventArgs) Handles txtInput.TextChanged
        My.Settings.Eingabeverzeichnis = txtInput.Text
    End Sub

    Private Sub txtOutput_TextChanged(sender As Object, e As EventArgs)
        My.Settings.Ausgabeverzeichnis = txtOutput.Text
    End Sub

    Public Function WriteOutCSV(ByRef myShipcloud_Shipping As Shipcloud_Shipping) As Boolean
        ' --------------------------------------------------------------------------
        ' Funktion: Schreibt bestehendes Shipping in CSV aus
        ' --------------------------------------------------------------------------
        Log("WriteOutCSV()", LogType.Log_Debug)
        Try
            With myShipcloud_Shipping
                ' Day and month are zero-padded to two digits; for example, day 7 becomes "07".
                Dim myDay As String = Now.Day
                If myDay.Length = 1 Then myDay = "0" & myDay
                Dim myMonth As String = Now.Month
                If myMonth.Length = 1 Then myMonth = "0" & myMonth

                Dim myCarrierPart As String = ToFileNamePart(.Carrier)
                Dim myTrackingPart As String = ToFileNamePart(.TrackingNumber)
                Dim myReferencePart As String = ToFileNamePart(.Reference_Number)

                ' Placeholders in the file name get sanitized values. Example: the template
                ' "<CARRIER>_<TRACKING_NUMBER>.csv" with carrier "dhl" and tracking "123/45" gives
                ' "dhl_123_45.csv" inside the output folder.
                Dim myFilename As String = txtOutput.Text & "\" & My.Settings.CSVOutFileFormat
                myFilename = myFilename.Replace("<CARRIER>", myCarrierPart)
                myFilename = myFilename.Replace("<YYYY>", Now.Year)
                myFilename = myFilename.Replace("<MM>", myMonth)
                myFilename = myFilename.Replace("<DD>", myDay)
                myFilename = myFilename.Replace("<TRACKING_NUMBER>", myTrackingPart)
                myFilename = myFilename.Replace("<REFERENCE_NUMBER>", myReferencePart)
                Dim myFileMode As System.IO.FileMode
                Try
                    ' The output folder itself may contain placeholders, so it is expanded the
                    ' same way before it is created. Any error here is ignored; if the folder is
                    ' really missing, File.Open below fails and the outer handler logs it.
                    MkDir(txtOutput.Text.Replace("<CARRIER>", myCarrierPart).Replace("<TRACKING_NUMBER>", myTrackingPart).Replace("<REFERENCE_NUMBER>", myReferencePart).Replace("<YYYY>", Now.Year).Replace("<MM>", myMonth).Replace("<DD>", myDay))
                Catch ex As Exception

                End Try
                ' A missing file is created, and only then is the header written. An existing file
                ' is appended to, so each day or carrier file collects one line per shipping.
                If System.IO.File.Exists(myFilename) = False Then
                    myFileMode = FileMode.OpenOrCreate
                Else
                    myFileMode = FileMode.Append
                End If
                Dim myEncoding As System.Text.Encoding
                ' An empty encoding setting means UTF-8. Otherwise the name is passed to
                ' GetEncoding, and an unknown name throws and ends up in the error log.
                If My.Settings.CSVOutEncoding.Length = 0 Then
                    myEncoding = System.Text.Encoding.UTF8
                Else
                    myEncoding = System.Text.Encoding.GetEncoding(My.Settings.CSVOutEncoding)
                End If
                Dim myStreamWriter As System.IO.StreamWriter = New IO.StreamWriter(System.IO.File.Open(myFilename, myFileMode), myEncoding)

                If myFileMode = FileMode.OpenOrCreate And My.Settings.CSVOutHeader.Length > 0 Then
                    Log("CSV Ausgabe Header: " & My.Settings.CSVOutHeader, LogType.Log_Info)
                    myStreamWriter.WriteLine(My.Settings.CSVOutHeader)
                End If

                ' The line template gets the raw values, not the sanitized ones, so characters
                ' such as "/" in a tracking number stay unchanged in the content.
                Dim myLine As String = My.Settings.CSVOutFormat
                myLine = myLine.Replace("<CARRIER>", .Carrier)
                myLine = myLine.Replace("<REFERENCE_NUMBER>", .Reference_Number)
                myLine = myLine.Replace("<TRACKING_NUMBER>", .TrackingNumber)
                myLine = myLine.Replace("<YYYY>", Now.Year)
                myLine = myLine.Replace("<MM>", myMonth)
                myLine = myLine.Replace("<DD>", myDay)
                myLine = myLine.Replace("<PRICE>", .Price)
                myLine = myLine.Replace("<LABEL_URL>", .LabelURL)
                myLine = myLine.Replace("<TRACKING_URL>", .TrackingURL)
                Log("Zeile: " & myLine, LogType.Log_Info)
                myStreamWriter.WriteLine(myLine)
                ' Closing flushes the encoded text and releases the file, so the next shipping can
                ' open it again in append mode.
                myStreamWriter.Close()
                myStreamWriter = Nothing
            End With
        Catch objException As Exception
            Log("Ausgabe fehlgeschlagen: " & objException.Message.ToString, LogType.Log_Error)
        End Try
    End Function

    ''' <summary>
    ''' Returns Nothing or an empty string unchanged. Otherwise every character that
    ''' Path.GetInvalidFileNameChars lists is replaced by "_", so "a/b:c" becomes "a_b_c".
    ''' </summary>
    Private Shared Function ToFileNamePart(ByVal value As String) As String
        If String.IsNullOrEmpty(value) Then Return value
        Dim myInvalidChars As Char() = Path.GetInvalidFileNameChars()
        Dim myChars As Char() = value.ToCharArray()
        For i As Integer = 0 To myChars.Length - 1
            If Array.IndexOf(myInvalidChars, myChars(i)) >= 0 Then myChars(i) = "_"c
        Next
        Dim myResult As String = New String(myChars)
        ' A value made only of dots, such as "..", would become a relative path segment, so its
        ' dots turn into underscores ("__"). Values that contain anything besides dots keep their
        ' dots.
        If myResult.Trim("."c).Length = 0 Then myResult = myResult.Replace("."c, "_"c)
        Return myResult
    End Function
End Class
