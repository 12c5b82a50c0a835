' Sends one row of the shippings table to the shipping service and writes the answer back into
' that row. It then saves the table as XML, downloads the label PDF into the working directory and
' runs the optional follow-up steps. Data moves from the typed row into a Shipcloud_Shipping
' object, then through CheckMandatoryFields, CheckFieldLenghts and CreateShipping, and back into
' the row. The same form part also covers startup (update check, license gate, table check, API
' key from the command line), which buttons the license state enables, and an HTML handover list
' built from the selected grid rows.
Imports System
Imports System.Net.Sockets
Imports System.Net.Mail
Imports System.Text
Imports System.IO
Imports System.IO.Path
Imports System.Linq
Imports System.Security.Cryptography
Imports RestSharp
Imports Newtonsoft.Json
Imports Google.Maps
Imports Google.Maps.Geocoding
Imports Google.Maps.StaticMaps
Imports ArgsReading
Imports Kent.Boogaart.KBCsv

Partial Public Class frmCSV2Shipcloud
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Returns True only when the service accepted the shipment. Every other path reaches End
    ''' Function without a Return and yields the default False: missing mandatory fields, overlong
    ''' fields without trimming, a service error, or an exception caught below.
    ''' </summary>
    Private Function CreateShippingFromRow(ByVal myShippingDataRow As DataSetShippings.ShippingsRow) As Boolean

        Try

            ' The shipping object is the only carrier of values into the request. Each field is
            ' logged before it is copied, so the log shows the exact input of a failed row.
            Dim myShipcloudShipping As New Shipcloud_Shipping
            With myShipcloudShipping
                ' Recipient, service and package fields are read without their own Try. A failure
                ' reading any of them jumps to the outer Catch and abandons the whole row.
                Log("service: " & myShippingDataRow.Service, LogType.Log_Info)
                .Service = myShippingDataRow.Service
                Log("carrier: " & myShippingDataRow.Carrier, LogType.Log_Info)
                .Carrier = myShippingDataRow.Carrier
                Log("to[company]: " & myShippingDataRow.To_Company, LogType.Log_Info)
                .To_Company = myShippingDataRow.To_Company
                Log("to[last_name]: " & myShippingDataRow.To_Last_Name, LogType.Log_Info)
                .To_Last_Name = myShippingDataRow.To_Last_Name
                Log("to[first_name]: " & myShippingDataRow.To_First_name, LogType.Log_Info)
                .To_First_Name = myShippingDataRow.To_First_name
                Log("to[care_of]: " & myShippingDataRow.To_Care_Of, LogType.Log_Info)
                .To_Care_of = myShippingDataRow.To_Care_Of
                Log("to[street]: " & myShippingDataRow.To_Street, LogType.Log_Info)
                .To_Street = myShippingDataRow.To_Street
                Log("to[street_no]: " & myShippingDataRow.To_Street_no, LogType.Log_Info)
                .To_Street_No = myShippingDataRow.To_Street_no
                Log("to[city]: " & myShippingDataRow.To_City, LogType.Log_Info)
                .To_City = myShippingDataRow.To_City
                Log("to[zip_code]: " & myShippingDataRow.To_ZIP_Code, LogType.Log_Info)
                .To_Zip_Code = myShippingDataRow.To_ZIP_Code
                Log("to[state]: " & myShippingDataRow.To_State, LogType.Log_Info)
                .To_State = myShippingDataRow.To_State
                Log("to[country]: " & myShippingDataRow.To_Country, LogType.Log_Info)
                .To_Country = myShippingDataRow.To_Country
                Log("to[phone]: " & myShippingDataRow.To_Phone, LogType.Log_Info)
                .To_Phone = myShippingDataRow.To_Phone
                Log("notification_email: " & myShippingDataRow.Notification_Email, LogType.Log_Info)
                .Notification_Email = myShippingDataRow.Notification_Email
                Log("reference_number: " & myShippingDataRow.Reference_Number, LogType.Log_Info)
                .Reference_Number = myShippingDataRow.Reference_Number

                Log("package[weight]: " & myShippingDataRow.Package_Weight, LogType.Log_Info)
                .Package_Weight = myShippingDataRow.Package_Weight
                Log("package[width]: " & myShippingDataRow.Package_Width, LogType.Log_Info)
                .Package_Width = myShippingDataRow.Package_Width
                Log("package[height]: " & myShippingDataRow.Package_Height, LogType.Log_Info)
                .Package_Height = myShippingDataRow.Package_Height
                Log("package[length]: " & myShippingDataRow.Package_Length, LogType.Log_Info)
                .Package_Length = myShippingDataRow.Package_Length
                Log("package[declared_value][amount]: " & myShippingDataRow.Package_Declared_Value_Amount, LogType.Log_Info)
                .Package_Declared_Value_Amount = myShippingDataRow.Package_Declared_Value_Amount
                Log("package[declared_value][[currency]]: " & myShippingDataRow.Package_Declared_Value_Currency, LogType.Log_Info)
                .Package_Declared_Value_Currency = myShippingDataRow.Package_Declared_Value_Currency

                ' The additional-service values are copied as they are, empty or not. How they
                ' shape the request is decided inside the shipping object.
                Log("additional_services[name]: " & myShippingDataRow.additional_services_name, LogType.Log_Info)
                .additional_services_name = myShippingDataRow.additional_services_name
                Log("additional_services[properties][amount]: " & myShippingDataRow.additional_services_properties_amount, LogType.Log_Info)
                .additional_services_properties_amount = myShippingDataRow.additional_services_properties_amount
                Log("additional_services[properties][currency]: " & myShippingDataRow.additional_services_properties_currency, LogType.Log_Info)
                .additional_services_properties_currency = myShippingDataRow.additional_services_properties_currency
                Log("additional_services[properties][bank_account_holder]: " & myShippingDataRow.additional_services_properties_bank_account_holder, LogType.Log_Info)
                .additional_services_properties_bank_account_holder = myShippingDataRow.additional_services_properties_bank_account_holder
                Log("additional_services[properties][bank_name]: " & myShippingDataRow.additional_services_properties_bank_name, LogType.Log_Info)
                .additional_services_properties_bank_name = myShippingDataRow.additional_services_properties_bank_name
                Log("additional_services[properties][bank_account_number]: " & myShippingDataRow.additional_services_properties_bank_account_number, LogType.Log_Info)
                .additional_services_properties_bank_account_number = myShippingDataRow.additional_services_properties_bank_account_number
                Log("additional_services[properties][bank_code]: " & myShippingDataRow.additional_services_properties_bank_code, LogType.Log_Info)
                .additional_services_properties_bank_code = myShippingDataRow.additional_services_properties_bank_code
                Log("additional_services[properties][email]: " & myShippingDataRow.additional_services_properties_email, LogType.Log_Info)
                .additional_services_properties_email = myShippingDataRow.additional_services_properties_email
                Log("additional_services[properties][language]: " & myShippingDataRow.additional_services_properties_language, LogType.Log_Info)
                .additional_services_properties_language = myShippingDataRow.additional_services_properties_language

                Log("package[type]: " & myShippingDataRow.package_type, LogType.Log_Info)
                .Package_Type = myShippingDataRow.package_type


                ' Only a mask is written to the log, so the key never appears in log output; the
                ' real value is still copied into the object.
                Log("apikey: ****", LogType.Log_Info)
                .apikey = myShippingDataRow.APIKey

                ' Each sender field has its own Try. Reading a null column through a typed row
                ' property can throw, and this way the throw only leaves that one field unset
                ' instead of failing the row.
                Try
                    Log("from[company]: " & myShippingDataRow.From_Company, LogType.Log_Info)
                    .From_Company = myShippingDataRow.From_Company
                Catch ex As Exception

                End Try
                Try
                    Log("from[last_name]: " & myShippingDataRow.From_Last_Name, LogType.Log_Info)
                    ' The IsNothing guard and ToString keep the object's field at its prior value
                    ' when the column yields Nothing.
                    If Not IsNothing(myShippingDataRow.From_Last_Name) Then .From_Last_Name = myShippingDataRow.From_Last_Name.ToString
                Catch ex As Exception

                End Try
                Try
                    Log("from[first_name]: " & myShippingDataRow.From_First_Name, LogType.Log_Info)
                    If Not IsNothing(myShippingDataRow.From_First_Name) Then .From_First_Name = myShippingDataRow.From_First_Name.ToString
                Catch ex As Exception

                End Try
                Try
                    Log("from[care_of]: " & myShippingDataRow.From_Care_Of, LogType.Log_Info)
                    If Not IsNothing(myShippingDataRow.From_Care_Of) Then .From_Care_of = myShippingDataRow.From_Care_Of.ToString
                Catch ex As Exception

                End Try
                Try
                    Log("from[street]: " & myShippingDataRow.From_Street, LogType.Log_Info)
                    If Not IsNothing(myShippingDataRow.From_Street) Then .From_Street = myShippingDataRow.From_Street.ToString
                Catch ex As Exception

                End Try
                Try
                    Log("from[street_no]: " & myShippingDataRow.From_Street_no, LogType.Log_Info)
                    If Not IsNothing(myShippingDataRow.From_Street_no) Then .From_Street_No = myShippingDataRow.From_Street_no.ToString
                Catch ex As Exception

                End Try
                Try
                    Log("from[city]: " & myShippingDataRow.From_City, LogType.Log_Info)
                    If Not IsNothing(myShippingDataRow.From_City) Then .From_City = myShippingDataRow.From_City.ToString
                Catch ex As Exception

                End Try
                Try
                    Log("from[zip_code]: " & myShippingDataRow.From_ZIP_Code, LogType.Log_Info)
                    If Not IsNothing(myShippingDataRow.From_ZIP_Code) Then .From_Zip_Code = myShippingDataRow.From_ZIP_Code.ToString
                Catch ex As Exception

                End Try
                Try
                    Log("from[state]: " & myShippingDataRow.From_State, LogType.Log_Info)
                    If Not IsNothing(myShippingDataRow.From_State) Then .From_State = myShippingDataRow.From_State.ToString
                Catch ex As Exception

                End Try
                Try
                    Log("from[country]: " & myShippingDataRow.From_Country, LogType.Log_Info)
                    If Not IsNothing(myShippingDataRow.From_Country) Then .From_Country = myShippingDataRow.From_Country.ToString
                Catch ex As Exception

                End Try
                Try
                    Log("from[phone]: " & myShippingDataRow.From_Phone, LogType.Log_Info)
                    If Not IsNothing(myShippingDataRow.From_Phone) Then .From_Phone = myShippingDataRow.From_Phone.ToString
                Catch ex As Exception

                End Try
                Try
                    Log("description: " & myShippingDataRow.Description, LogType.Log_Info)
                    If Not IsNothing(myShippingDataRow.Description) Then .Description = myShippingDataRow.Description.ToString
                Catch ex As Exception

                End Try

                ' CDate parses the text with the current culture. Text that does not parse throws
                ' here, the exception is swallowed, and the pickup window stays unset.
                Try
                    Log("pickup_earliest: " & myShippingDataRow.pickup_earliest, LogType.Log_Info)
                    If Not IsNothing(myShippingDataRow.pickup_earliest) Then .pickup_earliest = CDate(myShippingDataRow.pickup_earliest.ToString)
                Catch ex As Exception

                End Try
                Try
                    Log("pickup_latest: " & myShippingDataRow.pickup_latest, LogType.Log_Info)
                    If Not IsNothing(myShippingDataRow.pickup_latest) Then .pickup_latest = CDate(myShippingDataRow.pickup_latest.ToString)
                Catch ex As Exception

                End Try

                ' Checks run in order: mandatory fields first, then lengths. The length result
                ' only blocks the request when the TrimValues setting is off. With TrimValues on,
                ' CreateShipping is attempted even if CheckFieldLenghts returned False.
                Dim blnValidLength As Boolean
                If .CheckMandatoryFields Then

                    blnValidLength = .CheckFieldLenghts

                    If My.Settings.TrimValues Or blnValidLength Then
                        If .CreateShipping(True) Then
                            Log("Label erstellt: " & .Shipcloud_Response, LogType.Log_Info)
                            Log("Shipcloud ID:" & .Shipcloud_ID, LogType.Log_Info)
                            Log("Trackingnr:" & .TrackingNumber, LogType.Log_Info)
                            Log("Label URL:" & .LabelURL, LogType.Log_Info)
                            Log("Preis: " & .Price & " €", LogType.Log_Info)

                            Dim strDownloadFile = Me.txtArbeitsverzeichnis.Text & "\" & .Shipcloud_ID.ToLower.Replace("https://", "").Replace("/", "").Replace(".", "") & ".pdf"
                            Log("Label Download zu:" & strDownloadFile, LogType.Log_Info)

                            ' The row is updated before the download. The shipment then stays
                            ' recorded even if the label file never arrives. AcceptChanges commits
                            ' the edits, so the row is no longer marked as modified.
                            myShippingDataRow.Label_Created = True
                            myShippingDataRow.Shipcloud_ID = .Shipcloud_ID
                            myShippingDataRow.Tracking_Number = .TrackingNumber
                            myShippingDataRow.Tracking_URL = .TrackingURL
                            myShippingDataRow.Price = .Price

                            myShippingDataRow.Label_Path = strDownloadFile
                            myShippingDataRow.Label_Created_Date = Now
                            myShippingDataRow.Shipment_Created = True
                            myShippingDataRow.Shipment_Created_Date = Now
                            ' Clears quality and error markers that may remain from an earlier
                            ' failed attempt on this row.
                            myShippingDataRow.Adress_Quality = ""
                            myShippingDataRow.ShipcloudError = ""
                            Me.DataSetShippings.AcceptChanges()

                            ' AutoResizeColumns widens every column to its content. The two status
                            ' columns are then narrowed back to fixed widths.
                            Me.grdLabels.AutoResizeColumns()
                            Me.grdLabels.Columns("Adress_Quality").Width = 13
                            Me.grdLabels.Columns("ShipcloudError").Width = 30

                            Me.Refresh()

                            ' The table is saved before the download, so the new shipment ID is on
                            ' disk even if the download or a later step fails. A save error is
                            ' only logged and does not change the result.
                            Try
                                Me.DataSetShippings.WriteXml(GetShippingsXMLPath)
                            Catch ex As Exception
                                Log("Fehler, Tabelle konnte nicht gespeichert werden:" & ex.Message, LogType.Log_Error)
                            End Try


                            Try
                                ' A download error is only logged. The File.Exists check below
                                ' decides whether the follow-up steps run.
                                My.Computer.Network.DownloadFile(.LabelURL, strDownloadFile)
                            Catch ex As Exception
                                Log("Label konnte nicht heruntergeladen werden:" & ex.Message, LogType.Log_Error)
                            End Try

                            If IO.File.Exists(strDownloadFile) Then
                                WriteOutCSV(myShipcloudShipping)
                                ' In these single-line If statements, both the log call and the
                                ' action after the colon belong to the Then. Each action runs only
                                ' when its setting is on. The order is CSV export, then open, then
                                ' print, then custom script.
                                If My.Settings.AutoOpen Then Log("My.Settings.AutoOpen = True", LogType.Log_Debug) : System.Diagnostics.Process.Start(strDownloadFile)
                                If My.Settings.AutoPrint Then Log("My.Settings.AutoPrint = True", LogType.Log_Debug) : PrintDoc(strDownloadFile)
                                If My.Settings.UseOwnScript Then Log("My.Settings.UseOwnScript = True", LogType.Log_Debug) : OwnScript(strDownloadFile, .TrackingNumber, .Reference_Number, .Carrier, .TrackingURL, .To_First_Name, .To_Last_Name, .To_Company)
                            Else
                                ' This clearing happens after the XML was written and is not
                                ' committed, so the saved file keeps the path until the table is
                                ' written again.
                                myShippingDataRow.Label_Path = ""
                                Log("Labeldownload fehlgeschlagen!", LogType.Log_Error)


                            End If
                            ' The shipment exists on the service, with or without the label file.
                            Return True

                        Else
                            ' The service's error text is stored in the row and committed, so it
                            ' shows in the grid; the function then returns False.
                            myShippingDataRow.ShipcloudError = .ErrorString
                            Me.DataSetShippings.AcceptChanges()
                            Log("Shipcloud Fehler: " & .ErrorString, LogType.Log_Error)
                        End If
                    Else
                        Log("Pflichtfelder zu lang!", LogType.Log_Error)

                    End If
                Else
                    Log("Pflichtfelder nicht gefüllt!", LogType.Log_Error)

                End If

            End With
        Catch ex As Exception
            ' Any unexpected exception ends the row with only this log entry; the row keeps
            ' whatever fields were already written to it.
            Log("Shipping konnte nicht erstellt werden:" & ex.Message, LogType.Log_Error)
        End Try

    End Function

    ''' <summary>
    ''' Startup order: update check, then license gate, then table check, and only then the
    ''' command-line API key. A key passed this way is applied after the license has already been
    ''' checked.
    ''' </summary>
    Private Sub frmCSV2Shipcloud_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        Log("frmCSV2Shipcloud_Shown", LogType.Log_Debug)
        Try


            UpdateCheck(True)

            CheckFormLicense()


            CheckTable()


            Dim ArgReader = New ArgsReader(Environment.GetCommandLineArgs)
            Dim strAPIKey As String
            ' If reading or trimming the "apikey" option fails, the exception is swallowed and the
            ' key already in the text box stays in use.
            Try
                strAPIKey = ArgReader.ReadOption("apikey").Trim
                If strAPIKey.Length > 0 Then
                    txtAPIKey.Text = strAPIKey.Trim

                    ' A non-empty key is applied in three places: the text box, the global setting
                    ' and AddAPIKey.
                    modGlobal.SetAPIKey(strAPIKey)
                    AddAPIKey(strAPIKey.Trim)

                End If
            Catch ex As Exception

            End Try

        Catch ex As Exception
            Log("frmCSV2Shipcloud_Shown Fehler: " & ex.Message, LogType.Log_Error)
        End Try

    End Sub


    ''' <summary>
    ''' Enables the label buttons only while CheckLicense reports a valid license. Otherwise it
    ''' stops the worker and its timer, and always shows the license status text.
    ''' </summary>
    Public Sub CheckFormLicense()

        If CheckLicense() = True Then
            cmdStartWorker.Enabled = True
            cmdCreateLabel.Enabled = True

            ' DateDiff with DateInterval.Day counts calendar-day boundaries from now until the
            ' licence end. An end 10 days ahead gives 10 and triggers the warning; any value of 30
            ' or less, including negative ones, does too.
            Dim lngDaysRemain = DateDiff(DateInterval.Day, Now, LicenseDemoTime)
            If lngDaysRemain <= 30 Then
                MsgBox("Achtung, Ihre Lizenz läuft in " & lngDaysRemain.ToString & " Tagen ab!", MsgBoxStyle.Information)
            End If

            If LicenseDemoActive = 1 And LicenseCodeValid = False Then
                ' Removing the suffix before appending it keeps exactly one " DEMO" in the title,
                ' however often this method runs.
                Me.Text = Me.Text.Replace(" DEMO", "")
                Me.Text = Me.Text & " DEMO"
                Dim DemoForm As New frmDemoInfo
                DemoForm.ShowDialog()
                Me.tabTabmain.SelectedIndex = 2 ' Licensetab
                Me.txtComputerID.BackColor = Color.Red
                Me.GroupBoxLicense.BackColor = Color.Yellow
            End If
        Else

            ' Clicking the stop button reuses its handler to halt a running worker. Disabling the
            ' scan timer keeps new work from starting.
            Me.cmdStartWorker.Enabled = False
            Me.TimerScandir.Enabled = False
            Me.cmdStopWorker.PerformClick()
            Me.cmdCreateLabel.Enabled = False

            MsgBox(LicenseStatus, MsgBoxStyle.Exclamation)
            System.Diagnostics.Process.Start("https://vendor.example/CSV2Shipcloud-Schnittstelle-zu-DHL-Hermes-DPD-GLS-UPS-ueber-CSV-Dateien")
            ' After the two-second pause, the form is forced to the front over the browser window.
            ' Setting TopMost on and off again brings it to the front without leaving it
            ' permanently on top.
            Threading.Thread.Sleep(2000)

            Me.tabTabmain.SelectedIndex = 2 ' Licensetab
            Me.TopMost = True
            Me.BringToFront()
            Me.TopMost = False

            Me.txtComputerID.BackColor = Color.Red
            Me.GroupBoxLicense.BackColor = Color.Yellow

        End If
        ' Runs for both outcomes, so the licence tab always reflects the latest check.
        Me.txtLicense.Text = LicenseStatus
    End Sub

    ''' <summary>
    ''' CheckTable runs again after every sort of the grid, as it does at startup.
    ''' </summary>
    Private Sub grdLabels_Sorted(sender As Object, e As EventArgs) Handles grdLabels.Sorted
        CheckTable()
    End Sub

    Private Sub TimerUpdateCheck_Tick(sender As Object, e As EventArgs) Handles TimerUpdateCheck.Tick
        ' The timer passes False, while startup passes True to the same UpdateCheck.
        UpdateCheck(False)
    End Sub

    Private Sub cmbMinQuality_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbMinQuality.SelectedIndexChanged
        ' The combo box index itself is stored as the minimum quality, so the order of its items
        ' defines the stored value.
        My.Settings.MinAutoQuality = cmbMinQuality.SelectedIndex
    End Sub


    ''' <summary>
    ''' Builds the handover list from a Unicode HTML template in the application folder, replacing
    ''' its &lt;%DATE%&gt; and &lt;%ROWS%&gt; placeholders, and does nothing but show a message when
    ''' no grid row is selected.
    ''' </summary>
    Private Sub cmdPrintEinlieferungliste_Click(sender As Object, e As EventArgs) Handles cmdPrintEinlieferungliste.Click
        Log("cmdPrintEinlieferungliste_Click", LogType.Log_Debug)

        If Me.grdLabels.SelectedRows.Count > 0 Then
            Dim strDatei = System.AppDomain.CurrentDomain.BaseDirectory & "Template_Einlieferbelege.html"
            Dim myTemplate As String
            Try

                myTemplate = IO.File.ReadAllText(strDatei, System.Text.Encoding.Unicode)
                ' Hour and minute are not zero-padded, so 9:05 is written as "9:5 Uhr".
                myTemplate = myTemplate.Replace("<%DATE%>", Now.Date & " " & Now.Hour & ":" & Now.Minute & " Uhr")
                Dim i As Integer
                Dim myRows As String = ""
                For i = 0 To Me.grdLabels.SelectedRows.Count - 1
                    Try
                        ' Rows alternate between class "1" and "2" by their position in the
                        ' selection: the first row (i = 0) gets "1". The number column shows i +
                        ' 1.
                        If i Mod 2 = 1 Then
                            myRows &= vbCrLf & "<tr class=""2"">"
                        Else
                            myRows &= vbCrLf & "<tr class=""1"">"

                        End If
                        myRows &= "<td>" & (i + 1) & "</td>"
                        ' Each cell looks the row up in the DataSet by the grid's ID column
                        ' through Rows.Find, which relies on the table's primary key. A failed
                        ' lookup throws, is logged as a warning, and the loop continues with the
                        ' next selected row. Values are HTML-encoded so their content cannot alter
                        ' the markup.
                        myRows &= "<td>" & System.Net.WebUtility.HtmlEncode(Me.DataSetShippings.Shippings.Rows.Find(Me.grdLabels.SelectedRows.Item(i).Cells("ID").Value).Item("Shipcloud_ID").ToString) & "</td>"
                        myRows &= "<td>" & System.Net.WebUtility.HtmlEncode(Me.DataSetShippings.Shippings.Rows.Find(Me.grdLabels.SelectedRows.Item(i).Cells("ID").Value).Item("Reference_Number").ToString) & "</td>"
                        myRows &= "<td>" & System.Net.WebUtility.HtmlEncode(Me.DataSetShippings.Shippings.Rows.Find(Me.grdLabels.SelectedRows.Item(i).Cells("ID").Value).Item("To_Last_Name").ToString) & "</td>"
                        myRows &= "<td>" & System.Net.WebUtility.HtmlEncode(Me.DataSetShippings.Shippings.Rows.Find(Me.grdLabels.SelectedRows.Item(i).Cells("ID").Value).Item("Carrier").ToString) & "</td>"
                        myRows &= "<td>" & System.Net.WebUtility.HtmlEncode(Me.DataSetShippings.Shippings.Rows.Find(Me.grdLabels.SelectedRows.Item(i).Cells("ID").Value).Item("Tracking_Number").ToString) & "</td>"
                        myRows &= "<td>" & System.Net.WebUtility.HtmlEncode(Me.DataSetShippings.Shippings.Rows.Find(Me.grdLabels.SelectedRows.Item(i).Cells("ID").Value).Item("Package_Length").ToString) & " x " & System.Net.WebUtility.HtmlEncode(Me.DataSetShippings.Shippings.Rows.Find(Me.grdLabels.SelectedRows.Item(i).Cells("ID").Value).Item("Package_Width").ToString) & " x " & System.Net.WebUtility.HtmlEncode(Me.DataSetShippings.Shippings.Rows.Find(Me.grdLabels.SelectedRows.Item(i).Cells("ID").Value).Item("Package_Height").ToString) & "</td>"
                        myRows &= "<td>" & System.Net.WebUtility.HtmlEncode(Me.DataSetShippings.Shippings.Rows.Find(Me.grdLabels.SelectedRows.Item(i).Cells("ID").Value).Item("Package_Weight").ToString) & "</td>"
                        myRows &= "</tr>"

                    Catch ex As Exception
                        Log("cmdPrintEinlieferungliste_Click Fehler: " & ex.Message, LogType.Log_Warning)
                    End Try
                Next
                myTemplate = myTemplate.Replace("<%ROWS%>", myRows)


                Try
                    ' The time parts in the name are unpadded. 1:23:4 and 12:3:4 both give
                    ' "-1234", and when two names match, WriteAllText overwrites the earlier file.
                    Dim strNewHtml = Me.txtArbeitsverzeichnis.Text & "\" & "Einlieferbeleg_" & Now.Year & Now.Month & Now.Day & "-" & Now.Hour & Now.Minute & Now.Second & ".html"
                    IO.File.WriteAllText(strNewHtml, myTemplate, System.Text.Encoding.Unicode)
                    ' rundll32 with url.dll's FileProtocolHandler opens the file with the default
                    ' handler for .html files.
                    Shell("rundll32.exe url.dll,FileProtocolHandler " & strNewHtml)
                Catch ex As Exception
                    Log("cmdPrintEinlieferungliste_Click Fehler: " & ex.Message, LogType.Log_Error)
                End Try

            Catch ex As Exception
                Log("cmdPrintEinlieferungliste_Click Fehler: " & ex.Message, LogType.Log_Error)
            End Try
        Else
            MsgBox("Bitte vorher gewünschte Einträge auswählen.", MsgBoxStyle.Exclamation, "Einlieferungsbelege drucken")

        End If

    End Sub

End Class
