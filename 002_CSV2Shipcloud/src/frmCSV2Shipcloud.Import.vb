' Polls an input folder on each timer tick and imports the .csv, .txt or .tsv files found there as
' shipments. Each file is moved into the work folder and read with KBCsv, and each data row is
' mapped through myMapping into a Shipcloud_Shipping object and a new DataSetShippings row.
' Depending on settings, the row may then be edited in a dialog or sent through CreateShipping,
' and its label PDF downloaded, written out, opened, printed or passed to a script. The timer's
' Enabled flag gates each file and is saved and later restored around a file's rows and the
' dialog. The table is saved to XML after each label, each processed file and each tick.
Imports System.Text.RegularExpressions
Imports Kent.Boogaart.KBCsv
Imports System.IO

Partial Public Class frmCSV2Shipcloud
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole import for one tick on the UI thread. The file list is taken once at the
    ''' start, and each file is handled fully, row by row, before the next. Any exception not caught
    ''' closer in ends the tick and is logged, and the outer Finally still saves the XML. A missing
    ''' or invalid input folder makes DirectoryInfo or GetFiles throw, so such a tick only logs and
    ''' saves.
    ''' </summary>
    Private Sub TimerScandir_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerScandir.Tick
        Try


            ' The input path is read from the text box on every tick, so a changed folder takes
            ' effect on the next tick; a relative path resolves against the process's current
            ' directory.
            Dim di As New IO.DirectoryInfo(txtInput.Text)
            ' GetFiles runs before the pre-import script below, so files that script writes into
            ' the input folder are not in this list and are picked up on the next tick.
            Dim diar1 As IO.FileInfo() = di.GetFiles()
            Dim dra As IO.FileInfo

            ' The script runs on every tick, also when the input folder holds no files, and before
            ' any file of this tick is touched.
            If My.Settings.UseOwnScriptBeforeImport = True Then
                Log("OwnScriptBeforeImport = True; Starte " & My.Settings.OwnScriptBeforeImport, LogType.Log_Debug)
                ' ShellandWait is called with an empty second argument; an exception from it goes
                ' to the outer catch and ends the tick before any file is read.
                ShellandWait(My.Settings.OwnScriptBeforeImport, "", 60000)
            End If

            ' Files are taken in the order GetFiles returns them; nothing here sorts them.
            For Each dra In diar1
                ' Enabled is read anew for each file, so once the timer has been turned off during
                ' this tick, every remaining file is only logged at debug level and stays in the
                ' input folder, because nothing before the move has touched it.
                If TimerScandir.Enabled = True Then 'Nur starten, wenn Enabled = True

                    ' Logged for every file, including the ones the extension check below then
                    ' skips.
                    Log("Neue Datei: " & dra.Name, LogType.Log_Info)


                    ' ToLower makes the check case-insensitive, so DATA.CSV passes. Any other file
                    ' is never moved, so its warning is logged again on every tick for as long as
                    ' it stays in the folder.
                    If dra.Extension.ToLower = ".csv" Or dra.Extension.ToLower = ".txt" Or dra.Extension.ToLower = ".tsv" Then

                        ' The same encoding is used for the header rewrite and for CsvReader, so
                        ' the prepended line and the data are read alike. The setting must hold
                        ' one of the two exact strings; any other value falls back to
                        ' Encoding.Default.
                        Dim Encoding As System.Text.Encoding
                        If My.Settings.CSVImpEncoding = "UTF-8" Then
                            Encoding = System.Text.Encoding.UTF8
                        ElseIf My.Settings.CSVImpEncoding = "ASCII" Then
                            Encoding = System.Text.Encoding.ASCII
                        Else
                            Encoding = System.Text.Encoding.Default
                        End If

                        'Move to Workdir 
                        Try
                            ' The trailing backslash is added to the text box itself, so the
                            ' change shows in the form and holds for every later file and tick. An
                            ' empty box makes Substring throw; the catch below logs it and the
                            ' file stays in the input folder.
                            If txtArbeitsverzeichnis.Text.Substring(txtArbeitsverzeichnis.Text.Length - 1, 1) <> "\" Then txtArbeitsverzeichnis.Text = txtArbeitsverzeichnis.Text & "\"
                            ' The time part has no zero padding: for hour 9, minute 7 and second 10
                            ' it is "9710". The input file's name follows it, so files of other
                            ' names moved in the same second get names of their own.
                            Dim strNewFile As String = txtArbeitsverzeichnis.Text & Now.Year.ToString & "-" & Now.Month.ToString & "-" & Now.Day.ToString & "-" & Now.Hour.ToString & Now.Minute.ToString & Now.Second.ToString & "-" & IO.Path.GetFileNameWithoutExtension(dra.Name) & ".csv"
                            ' The log line comes before the move, so it also appears when the move
                            ' fails.
                            Log("Verschoben zu: " & strNewFile, LogType.Log_Info)
                            ' FileInfo.MoveTo repoints dra at the new path, so the FileStream
                            ' below opens the copy in the work folder. If the move throws, the
                            ' file stays in the input folder unread and is tried again on the
                            ' next tick.
                            dra.MoveTo(strNewFile)

                            ' The configured header line goes first, so ReadHeaderRecord takes it
                            ' as the column names. A setting of one character or less after
                            ' trimming is ignored. The file is read and written in the import
                            ' encoding, so its other characters stay as they are.
                            If My.Settings.CSVInHeader.Trim.Length > 1 Then
                                Log("CSVInHeader: " & My.Settings.CSVInHeader.Trim, LogType.Log_Info)
                                ' ReadAllText and WriteAllText replace the whole moved file. A
                                ' failure here also goes to the catch below, which skips the file,
                                ' but by then it is already in the work folder and is not retried.
                                Dim strFile As String = File.ReadAllText(strNewFile, Encoding)
                                strFile = My.Settings.CSVInHeader.Trim & vbCrLf & strFile
                                File.WriteAllText(strNewFile, strFile, Encoding)
                            End If

                        Catch ex As Exception
                            ' Continue For leaves this file, so the stream and reader below are
                            ' never created for it.
                            Log("Fehler beim Verschieben: " & ex.Message, LogType.Log_Error)
                            Continue For
                        End Try

                        ' FileStream(path, FileMode.Open) asks for read and write access and lets
                        ' others only read. Another process holding the file open makes this throw
                        ' into the outer catch, which ends the tick for all remaining files.
                        Dim fsIn As New FileStream(dra.FullName, FileMode.Open)

                        Dim myCSV As New CsvReader(fsIn, Encoding)
                        ' ValueSeparator has to be set before ReadHeaderRecord, since the header
                        ' line is split with it as well.
                        myCSV.ValueSeparator = My.Settings.ValueSeparatorCSVIn

                        Try
                            ' A failed header read is only logged. Processing goes on to the
                            ' column check, and any exception raised there ends up in the catch
                            ' that logs a CSV processing error.
                            myCSV.ReadHeaderRecord()
                        Catch ex As Exception
                            Log("Fehler myCSV.ReadHeaderRecord(): " & ex.Message, LogType.Log_Error)
                        End Try


                        Try
                            ' Five to sixty header columns are accepted. A header line that holds
                            ' no separator character counts as one column and is rejected here;
                            ' the file has already been moved into the work folder, so it is not
                            ' retried automatically.
                            If myCSV.HeaderRecord.Count > 60 Or myCSV.HeaderRecord.Count < 5 Then
                                Log("Fehler! CSV hat ungültige Anzahl an Spalten: " & myCSV.HeaderRecord.Count, LogType.Log_Error)
                            Else
                                Log(myCSV.HeaderRecord.ToString(), LogType.Log_Info)
                                ' bEnab keeps the timer state from before the rows. The stop
                                ' button is clicked only when the timer ran, and at the end the
                                ' start button is clicked only if bEnab is True. When a row
                                ' throws, the exception leaves this block before that restart, so
                                ' it does not happen.
                                Dim bEnab As Boolean = TimerScandir.Enabled
                                If TimerScandir.Enabled = True Then cmdStopWorker.PerformClick()


                                ' Each row builds a fresh Shipcloud_Shipping, so no value set on
                                ' one row carries over to the next.
                                While myCSV.HasMoreRecords = True
                                    Dim record As Kent.Boogaart.KBCsv.DataRecord = myCSV.ReadDataRecord()
                                    ' Each row's text form goes to the info log before any check,
                                    ' so skipped rows are logged too.
                                    Log("Neue Zeile: " & record.ToString, LogType.Log_Info)

                                    ' The carrier column is probed first. A row whose carrier cell
                                    ' holds the same text as the mapping key myMapping.FN_carrier
                                    ' is taken as a second header line, as happens when
                                    ' CSVInHeader is prepended to a file that already had its own
                                    ' header.
                                    Dim strCSVHeader As String
                                    Try
                                        strCSVHeader = record.Item(myMapping.FN_carrier)
                                    Catch ex As Exception
                                        strCSVHeader = ""
                                    End Try
                                    If strCSVHeader = myMapping.FN_carrier Then
                                        Log("Doppelte Überschrift, überspringen", LogType.Log_Info)
                                    ElseIf record.ToString.Trim.Length < 5 Then
                                        Log("Zeile zu kurz, überspringen", LogType.Log_Info)
                                    Else

                                        Dim myShipment As New Shipcloud_Shipping

                                        With myShipment
                                            ' Each field gets its own Try, so a column missing
                                            ' from the header loses only that one field. The
                                            ' lookup sits inside the Log call, which runs first,
                                            ' so on a missing column neither the log line nor the
                                            ' assignment happens and the property keeps whatever
                                            ' Shipcloud_Shipping starts it with.
                                            Try
                                                Log("service: " & record.Item(myMapping.FN_Service), LogType.Log_Info)
                                                .Service = record.Item(myMapping.FN_Service)
                                            Catch ex As Exception
                                                Log("No service!", LogType.Log_Info)
                                            End Try

                                            Try
                                                Log("carrier: " & record.Item(myMapping.FN_carrier), LogType.Log_Info)
                                                .Carrier = record.Item(myMapping.FN_carrier)
                                            Catch ex As Exception
                                                Log("No carrier!", LogType.Log_Info)
                                            End Try

                                            'to
                                            Try
                                                Log("to[company]: " & record.Item(myMapping.FN_To_Company), LogType.Log_Info)
                                                .To_Company = record.Item(myMapping.FN_To_Company)
                                            Catch ex As Exception
                                                Log("No to[company]!", LogType.Log_Info)
                                            End Try

                                            Try
                                                Log("to[last_name]: " & record.Item(myMapping.FN_To_Last_Name), LogType.Log_Info)
                                                .To_Last_Name = record.Item(myMapping.FN_To_Last_Name)
                                            Catch ex As Exception
                                                Log("No to[last_name]!", LogType.Log_Info)
                                            End Try

                                            Try
                                                Log("to[first_name]: " & record.Item(myMapping.FN_To_First_Name), LogType.Log_Info)
                                                .To_First_Name = record.Item(myMapping.FN_To_First_Name)
                                            Catch ex As Exception
                                                Log("No to[first_name]!", LogType.Log_Info)
                                            End Try

                                            Try
                                                Log("to[care_of]: " & record.Item(myMapping.FN_To_Care_of), LogType.Log_Info)
                                                .To_Care_of = record.Item(myMapping.FN_To_Care_of)
                                            Catch ex As Exception
                                                Log("No to[care_of]!", LogType.Log_Info)
                                            End Try

                                            Try
                                                Log("to[street]: " & record.Item(myMapping.FN_To_Street), LogType.Log_Info)
                                                .To_Street = record.Item(myMapping.FN_To_Street)
                                            Catch ex As Exception
                                                Log("No to[street]!", LogType.Log_Info)
                                            End Try

                                            Try
                                                Log("to[street_no]: " & record.Item(myMapping.FN_To_Street_No), LogType.Log_Info)
                                                ' The street number is read before the automatic
                                                ' split below, which acts only when this value came
                                                ' through blank.
                                                .To_Street_No = record.Item(myMapping.FN_To_Street_No)
                                            Catch ex As Exception
                                                Log("No to[street_no]!", LogType.Log_Info)
                                            End Try

                                            ' The first regex match on the street is taken as the
                                            ' house number and removed from the street. With a
                                            ' pattern such as \d+\w? on "Hauptstr. 12a", the
                                            ' number becomes "12a" and the street becomes
                                            ' "Hauptstr.". Only the matched spot is removed. An
                                            ' invalid pattern throws in the constructor and leaves
                                            ' both fields unchanged.
                                            If .To_Street_No.Trim = "" And My.Settings.StreetNumberAuto = True Then
                                                Log("Street-Number empty and StreetNumberAuto = true : " & My.Settings.StreetNumberRegexp, LogType.Log_Info)
                                                Try
                                                    Dim regStreet As New System.Text.RegularExpressions.Regex(My.Settings.StreetNumberRegexp)
                                                    Dim m As Match = regStreet.Match(.To_Street)
                                                    ' If nothing matches, both fields stay as read and
                                                    ' the street number stays blank.
                                                    If m.Success Then
                                                        Log("Match: " & m.Value, LogType.Log_Info)
                                                        .To_Street_No = m.Value
                                                        .To_Street = .To_Street.Remove(m.Index, m.Length).Trim
                                                        Log("New .to_street: " & .To_Street, LogType.Log_Info)
                                                    End If
                                                Catch ex As Exception
                                                    Log("Error Regex: " & ex.Message, LogType.Log_Error)
                                                End Try
                                            End If

                                            Try
                                                Log("to[city]: " & record.Item(myMapping.FN_To_City), LogType.Log_Info)
                                                .To_City = record.Item(myMapping.FN_To_City)
                                            Catch ex As Exception
                                                Log("No to[city]!", LogType.Log_Info)
                                            End Try

                                            Try
                                                Log("to[zip_code]: " & record.Item(myMapping.FN_To_Zip_Code), LogType.Log_Info)
                                                .To_Zip_Code = record.Item(myMapping.FN_To_Zip_Code)
                                            Catch ex As Exception
                                                Log("No to[zip_code]!", LogType.Log_Info)
                                            End Try

                                            Try
                                                Log("to[state]: " & record.Item(myMapping.FN_To_State), LogType.Log_Info)
                                                .To_State = record.Item(myMapping.FN_To_State)
                                            Catch ex As Exception
                                                Log("No to[state]!", LogType.Log_Info)
                                            End Try

                                            Try
                                                Log("to[country]: " & record.Item(myMapping.FN_To_Country), LogType.Log_Info)
                                                .To_Country = record.Item(myMapping.FN_To_Country)
                                            Catch ex As Exception
                                                Log("No to[country]!", LogType.Log_Info)
                                            End Try


                                            Try
                                                Log("to[phone]: " & record.Item(myMapping.FN_To_Phone), LogType.Log_Info)
                                                .To_Phone = record.Item(myMapping.FN_To_Phone)
                                            Catch ex As Exception
                                                Log("No to[phone]!", LogType.Log_Info)
                                            End Try

                                            Try
                                                Log("notification_email: " & record.Item(myMapping.FN_Notification_Email), LogType.Log_Info)
                                                ' MailFilter is applied to the address on its way
                                                ' into the object; if MailFilter throws, the catch
                                                ' logs it as if the column were missing.
                                                .Notification_Email = MailFilter(record.Item(myMapping.FN_Notification_Email))
                                            Catch ex As Exception
                                                Log("No notification_email!", LogType.Log_Info)
                                            End Try

                                            Try
                                                Log("reference_number: " & record.Item(myMapping.FN_Reference_Number), LogType.Log_Info)
                                                .Reference_Number = record.Item(myMapping.FN_Reference_Number)
                                            Catch ex As Exception
                                                Log("No reference_number!", LogType.Log_Info)
                                            End Try

                                            Try
                                                Log("package[weight]: " & record.Item(myMapping.FN_Package_Weight), LogType.Log_Info)
                                                ' Zero in its common written forms, non-numeric text
                                                ' and anything CInt turns into 0 all end as an empty
                                                ' weight. For "0": it becomes "", IsNumeric("") is
                                                ' False, and CInt("") throws, so the catch sets ""
                                                ' again and logs "No package[weight]!" even though
                                                ' the column exists. A value like "3" passes every
                                                ' step and stays "3". Commas become dots before the
                                                ' CInt check.
                                                .Package_Weight = record.Item(myMapping.FN_Package_Weight)
                                                If .Package_Weight = "0" Then .Package_Weight = ""
                                                If .Package_Weight = "0.0" Then .Package_Weight = ""
                                                If .Package_Weight = "0.00" Then .Package_Weight = ""
                                                If .Package_Weight = "0.000" Then .Package_Weight = ""
                                                If .Package_Weight = "0.0000" Then .Package_Weight = ""
                                                ' IsNumeric goes by the current culture, so whether
                                                ' a comma or a dot counts as the decimal mark
                                                ' depends on the machine's settings.
                                                If Not IsNumeric(.Package_Weight) Then .Package_Weight = ""
                                                .Package_Weight = .Package_Weight.Replace(",", ".")
                                                If CInt(.Package_Weight) = 0 Then .Package_Weight = ""
                                            Catch ex As Exception
                                                .Package_Weight = ""
                                                Log("No package[weight]!", LogType.Log_Info)
                                            End Try

                                            Try
                                                Log("package[width]: " & record.Item(myMapping.FN_Package_Width), LogType.Log_Info)
                                                ' Width, height and length follow the weight rules
                                                ' with two differences: CInt checks the value before
                                                ' commas become dots, and the catch does not clear
                                                ' the field. When CInt throws on an empty value, the
                                                ' field is already empty; a numeric value too large
                                                ' for Integer also throws and then keeps its text
                                                ' unchanged.
                                                .Package_Width = record.Item(myMapping.FN_Package_Width)
                                                If .Package_Width = "0" Then .Package_Width = ""
                                                If .Package_Width = "0.0" Then .Package_Width = ""
                                                If .Package_Width = "0.00" Then .Package_Width = ""
                                                If Not IsNumeric(.Package_Width) Then .Package_Width = ""
                                                ' Unlike the weight, CInt here sees the value before
                                                ' the comma swap, so the culture decides how a value
                                                ' with a comma is read.
                                                If CInt(.Package_Width) = 0 Then .Package_Width = ""
                                                .Package_Width = .Package_Width.Replace(",", ".")
                                            Catch ex As Exception
                                                Log("No package[width]!", LogType.Log_Info)
                                            End Try

                                            Try
                                                Log("package[height]: " & record.Item(myMapping.FN_Package_Height), LogType.Log_Info)
                                                .Package_Height = record.Item(myMapping.FN_Package_Height)
                                                If .Package_Height = "0" Then .Package_Height = ""
                                                If .Package_Height = "0.0" Then .Package_Height = ""
                                                If .Package_Height = "0.00" Then .Package_Height = ""
                                                If Not IsNumeric(.Package_Height) Then .Package_Height = ""
                                                If CInt(.Package_Height) = 0 Then .Package_Height = ""
                                                .Package_Height = .Package_Height.Replace(",", ".")
                                            Catch ex As Exception
                                                Log("No package[height]!", LogType.Log_Info)
                                            End Try

                                            Try
                                                Log("package[length]: " & record.Item(myMapping.FN_Package_Length), LogType.Log_Info)
                                                .Package_Length = record.Item(myMapping.FN_Package_Length)
                                                If .Package_Length = "0" Then .Package_Length = ""
                                                If .Package_Length = "0.0" Then .Package_Length = ""
                                                If .Package_Length = "0.00" Then .Package_Length = ""
                                                If Not IsNumeric(.Package_Length) Then .Package_Length = ""
                                                If CInt(.Package_Length) = 0 Then .Package_Length = ""
                                                .Package_Length = .Package_Length.Replace(",", ".")
                                            Catch ex As Exception
                                                Log("No package[length]!", LogType.Log_Info)
                                            End Try

                                            ' From here down to the package type, each catch sets
                                            ' a fallback: empty text, or EUR for the two
                                            ' currencies and DE for the language. A missing column
                                            ' therefore still gives a defined value.
                                            Try
                                                Log("description: " & record.Item(myMapping.FN_Description), LogType.Log_Info)
                                                .Description = record.Item(myMapping.FN_Description)
                                            Catch ex As Exception
                                                .Description = ""
                                                Log("No description!", LogType.Log_Info)
                                            End Try
                                            'package[declared_value][amount]; 
                                            'package[declared_value][currency]; 

                                            Try
                                                Log("package[declared_value][amount]: " & record.Item(myMapping.FN_Package_Declared_Value_Amount), LogType.Log_Info)
                                                ' The declared value is taken as text with no
                                                ' numeric check, unlike the package measures above.
                                                .Package_Declared_Value_Amount = record.Item(myMapping.FN_Package_Declared_Value_Amount)
                                            Catch ex As Exception
                                                .Package_Declared_Value_Amount = ""
                                                Log("No package[declared_value][amount]!", LogType.Log_Info)
                                            End Try

                                            Try
                                                Log("package[declared_value][currency]: " & record.Item(myMapping.FN_Package_Declared_Value_Currency), LogType.Log_Info)
                                                .Package_Declared_Value_Currency = record.Item(myMapping.FN_Package_Declared_Value_Currency)
                                            Catch ex As Exception
                                                ' EUR is used only when the currency column is
                                                ' missing from the header; a cell that is present
                                                ' but empty stays empty.
                                                .Package_Declared_Value_Currency = "EUR"
                                                Log("No package[declared_value][currency]!", LogType.Log_Info)
                                            End Try

                                            'additional_services[name]; 
                                            Try
                                                Log("additional_services[name]: " & record.Item(myMapping.FN_additional_services_name), LogType.Log_Info)
                                                ' The additional-service fields are copied as text
                                                ' without checks; their fallbacks keep a missing
                                                ' column from leaving the object's starting value in
                                                ' place.
                                                .additional_services_name = record.Item(myMapping.FN_additional_services_name)
                                            Catch ex As Exception
                                                .additional_services_name = ""
                                                Log("No additional_services[name]!", LogType.Log_Info)
                                            End Try

                                            'additional_services[properties][amount]; 
                                            Try
                                                Log("additional_services[properties][amount]: " & record.Item(myMapping.FN_additional_services_properties_amount), LogType.Log_Info)
                                                .additional_services_properties_amount = record.Item(myMapping.FN_additional_services_properties_amount)
                                            Catch ex As Exception
                                                .additional_services_properties_amount = ""
                                                Log("No additional_services[properties][amount]!", LogType.Log_Info)
                                            End Try

                                            'additional_services[properties][currency]; 
                                            Try
                                                Log("additional_services[properties][currency]: " & record.Item(myMapping.FN_additional_services_properties_currency), LogType.Log_Info)
                                                .additional_services_properties_currency = record.Item(myMapping.FN_additional_services_properties_currency)
                                            Catch ex As Exception
                                                .additional_services_properties_currency = "EUR"
                                                Log("No additional_services[properties][currency]!", LogType.Log_Info)
                                            End Try

                                            'additional_services[properties][bank_account_holder]; 
                                            Try
                                                Log("additional_services[properties][bank_account_holder]: " & record.Item(myMapping.FN_additional_services_properties_bank_account_holder), LogType.Log_Info)
                                                .additional_services_properties_bank_account_holder = record.Item(myMapping.FN_additional_services_properties_bank_account_holder)
                                            Catch ex As Exception
                                                .additional_services_properties_bank_account_holder = ""
                                                Log("No additional_services[properties][bank_account_holder]!", LogType.Log_Info)
                                            End Try

                                            'additional_services[properties][bank_name]; 
                                            Try
                                                Log("additional_services[properties][bank_name]: " & record.Item(myMapping.FN_additional_services_properties_bank_name), LogType.Log_Info)
                                                .additional_services_properties_bank_name = record.Item(myMapping.FN_additional_services_properties_bank_name)
                                            Catch ex As Exception
                                                .additional_services_properties_bank_name = ""
                                                Log("No additional_services[properties][bank_name]!", LogType.Log_Info)
                                            End Try

                                            'additional_services[properties][bank_account_number]; 
                                            Try
                                                Log("additional_services[properties][bank_account_number]: " & record.Item(myMapping.FN_additional_services_properties_bank_account_number), LogType.Log_Info)
                                                .additional_services_properties_bank_account_number = record.Item(myMapping.FN_additional_services_properties_bank_account_number)
                                            Catch ex As Exception
                                                .additional_services_properties_bank_account_number = ""
                                                Log("No additional_services[properties][bank_account_number]!", LogType.Log_Info)
                                            End Try

                                            'additional_services[properties][bank_code]; 
                                            Try
                                                Log("additional_services[properties][bank_code]: " & record.Item(myMapping.FN_additional_services_properties_bank_code), LogType.Log_Info)
                                                .additional_services_properties_bank_code = record.Item(myMapping.FN_additional_services_properties_bank_code)
                                            Catch ex As Exception
                                                .additional_services_properties_bank_code = ""
                                                Log("No additional_services[properties][bank_code]!", LogType.Log_Info)
                                            End Try

                                            'additional_services[properties][email]; 
                                            Try
                                                Log("additional_services[properties][email]: " & record.Item(myMapping.FN_additional_services_properties_email), LogType.Log_Info)
                                                .additional_services_properties_email = record.Item(myMapping.FN_additional_services_properties_email)
                                            Catch ex As Exception
                                                .additional_services_properties_email = ""
                                                Log("No additional_services[properties][email]!", LogType.Log_Info)
                                            End Try

                                            'additional_services[properties][language]; 
                                            Try
                                                Log("additional_services[properties][language]: " & record.Item(myMapping.FN_additional_services_properties_language), LogType.Log_Info)
                                                .additional_services_properties_language = record.Item(myMapping.FN_additional_services_properties_language)
                                            Catch ex As Exception
                                                ' DE is used only when the language column is
                                                ' missing; an empty cell stays empty, as with the
                                                ' currencies.
                                                .additional_services_properties_language = "DE"
                                                Log("No additional_services[properties][language]!", LogType.Log_Info)
                                            End Try

                                            'package[type]; 
                                            Try
                                                Log("package[type]: " & record.Item(myMapping.FN_Package_Type), LogType.Log_Info)
                                                .Package_Type = record.Item(myMapping.FN_Package_Type)
                                            Catch ex As Exception
                                                .Package_Type = ""
                                                Log("No package[type]!", LogType.Log_Info)
                                            End Try

                                            ' from
                                            Try
                                                ' The sender fields have empty catches, so a missing
                                                ' column leaves the object's starting value and
                                                ' writes no log line at all.
                                                Log("from[company]: " & record.Item(myMapping.FN_From_Company), LogType.Log_Info)
                                                .From_Company = record.Item(myMapping.FN_From_Company)
                                            Catch ex As Exception
                                            End Try

                                            Try
                                                Log("from[last_name]: " & record.Item(myMapping.FN_From_Last_Name), LogType.Log_Info)
                                                .From_Last_Name = record.Item(myMapping.FN_From_Last_Name)
                                            Catch ex As Exception
                                            End Try

                                            Try
                                                Log("from[first_name]: " & record.Item(myMapping.FN_From_First_Name), LogType.Log_Info)
                                                .From_First_Name = record.Item(myMapping.FN_From_First_Name)
                                            Catch ex As Exception
                                            End Try

                                            Try
                                                Log("from[care_of]: " & record.Item(myMapping.FN_From_Care_of), LogType.Log_Info)
                                                .From_Care_of = record.Item(myMapping.FN_From_Care_of)
                                            Catch ex As Exception
                                            End Try

                                            Try
                                                Log("from[street]: " & record.Item(myMapping.FN_From_Street), LogType.Log_Info)
                                                .From_Street = record.Item(myMapping.FN_From_Street)
                                            Catch ex As Exception
                                            End Try

                                            Try
                                                Log("from[street_no]: " & record.Item(myMapping.FN_From_Street_No), LogType.Log_Info)
                                                .From_Street_No = record.Item(myMapping.FN_From_Street_No)
                                            Catch ex As Exception
                                            End Try

                                            Try
                                                Log("from[city]: " & record.Item(myMapping.FN_From_City), LogType.Log_Info)
                                                .From_City = record.Item(myMapping.FN_From_City)
                                            Catch ex As Exception
                                            End Try

                                            Try
                                                Log("from[zip_code]: " & record.Item(myMapping.FN_From_Zip_Code), LogType.Log_Info)
                                                .From_Zip_Code = record.Item(myMapping.FN_From_Zip_Code)
                                            Catch ex As Exception
                                            End Try

                                            Try
                                                Log("from[state]: " & record.Item(myMapping.FN_From_State), LogType.Log_Info)
                                                .From_State = record.Item(myMapping.FN_From_State)
                                            Catch ex As Exception
                                            End Try

                                            Try
                                                Log("from[country]: " & record.Item(myMapping.FN_From_Country), LogType.Log_Info)
                                                .From_Country = record.Item(myMapping.FN_From_Country)
                                            Catch ex As Exception
                                            End Try

                                            Try
                                                Log("from[phone]: " & record.Item(myMapping.FN_From_Phone), LogType.Log_Info)
                                                .From_Phone = record.Item(myMapping.FN_From_Phone)
                                            Catch ex As Exception
                                            End Try

                                            Try
                                                ' The key itself is never written to the log; only
                                                ' the asterisks are.
                                                Log("apikey: ***", LogType.Log_Info)
                                                .apikey = record.Item(myMapping.FN_apikey)
                                            Catch ex As Exception
                                            End Try

                                            ' The defaults replace all sender fields, including
                                            ' any street or city the row did supply, but only when
                                            ' company, first name and last name are all empty. In
                                            ' Visual Basic a Nothing string compares equal to ""
                                            ' here, so fields left unset by missing columns count
                                            ' as empty too.
                                            If My.Settings.DefaultFromUsed = True And .From_Company = "" And .From_First_Name = "" And .From_Last_Name = "" Then
                                                'DEFAULTS
                                                Log("FROM DEFAULTS USED!", LogType.Log_Info)
                                                .From_Company = My.Settings.DefaultFromCompany
                                                .From_First_Name = My.Settings.DefaultFromFirstName
                                                .From_Last_Name = My.Settings.DefaultFromLastName
                                                .From_Street = My.Settings.DefaultFromStreet
                                                .From_Street_No = My.Settings.DefaultFromStreetNo
                                                .From_Care_of = My.Settings.DefaultFromCareOf
                                                .From_Zip_Code = My.Settings.DefaultFromZIP
                                                .From_City = My.Settings.DefaultFromCity
                                                .From_State = My.Settings.DefaultFromState
                                                .From_Phone = My.Settings.DefaultFromPhone
                                                Try
                                                    ' A country setting such as "Deutschland - DE" (16
                                                    ' characters) gives Substring(14, 2), which is "DE",
                                                    ' its last two characters; any other form is taken
                                                    ' whole. If Substring fails, the empty catch leaves
                                                    ' the country read from the row.
                                                    If My.Settings.DefaultFromCountry.Contains(" - ") = True And My.Settings.DefaultFromCountry.Trim.Length > 4 Then
                                                        .From_Country = My.Settings.DefaultFromCountry.Substring(My.Settings.DefaultFromCountry.Trim.Length - 2, 2)
                                                    Else
                                                        .From_Country = My.Settings.DefaultFromCountry
                                                    End If
                                                Catch ex As Exception
                                                End Try
                                            End If

                                            Try
                                                Log("pickup_earliest: " & record.Item(myMapping.FN_pickup_earliest), LogType.Log_Info)
                                                ' A missing column sets Nothing, so the object holds
                                                ' no pickup value rather than its starting one.
                                                .pickup_earliest = record.Item(myMapping.FN_pickup_earliest)
                                            Catch ex As Exception
                                                .pickup_earliest = Nothing
                                            End Try

                                            Try
                                                Log("pickup_latest: " & record.Item(myMapping.FN_pickup_latest), LogType.Log_Info)
                                                .pickup_latest = record.Item(myMapping.FN_pickup_latest)
                                            Catch ex As Exception
                                                .pickup_latest = Nothing
                                            End Try

                                            'Packstation
                                            If My.Settings.PackstationAuto = True Then
                                                Log("Packstation!", LogType.Log_Info)
                                                ' A numeric company together with a non-numeric
                                                ' care-of is taken as a swapped Packstation entry,
                                                ' and the two are exchanged. For company "157" and
                                                ' care-of "Hauptbahnhof", care-of becomes "157" and
                                                ' company becomes "Hauptbahnhof". A numeric care-of
                                                ' is left alone, whatever the company holds.
                                                If IsNumeric(.To_Care_of) = False Then
                                                    'Packstationsnummer ist numerisch
                                                    Log("Not IsNumeric(.To_Care_of) !", LogType.Log_Info)
                                                    If IsNumeric(.To_Company) = True Then
                                                        Log("IsNumeric(.To_Company) !", LogType.Log_Info)
                                                        Dim strTmp As String = .To_Care_of
                                                        .To_Care_of = .To_Company
                                                        .To_Company = strTmp

                                                    End If
                                                End If
                                            End If

                                            'Add Record in DataSet
                                            Dim dr As DataSetShippings.ShippingsRow = DataSetShippings.Shippings.AddShippingsRow(.Carrier, .To_Company, .To_First_Name, .To_Last_Name, .To_Care_of, .To_Street, .To_Street_No, .To_City, .To_Zip_Code, .To_State, .To_Country, .Package_Width, .Package_Height, .Package_Length, .Package_Weight, .Reference_Number, MailFilter(.Notification_Email), Nothing, Nothing, Nothing, Nothing, Nothing, False, Nothing, False, Nothing, .Service, Nothing, Nothing, .Package_Declared_Value_Amount, .Package_Declared_Value_Currency, .To_Phone, .additional_services_name, .additional_services_properties_amount, .additional_services_properties_currency, .additional_services_properties_bank_account_holder, .additional_services_properties_bank_name, .additional_services_properties_bank_account_number, .additional_services_properties_bank_code, .additional_services_properties_email, .additional_services_properties_language, .Package_Type, .From_Company, .From_First_Name, .From_Last_Name, .From_Care_of, .From_Street, .From_Street_No, .From_City, .From_Zip_Code, .From_State, .From_Country, .Description, .From_Phone, .pickup_earliest, .pickup_latest, False, .apikey)
                                            ' The AddShippingsRow call above passes its values by
                                            ' position, so their order must follow the typed
                                            ' table's column order. AcceptChanges marks the new
                                            ' row as unchanged; the XML written later holds its
                                            ' current values either way.
                                            DataSetShippings.AcceptChanges()

                                            ' AskForData 0 never opens the editor, 2 always does,
                                            ' and any other value opens it only when at least one
                                            ' of height, length, weight or width is blank.
                                            If My.Settings.AskForData <> 0 Then
                                                'Ask for Input
                                                If .Package_Height.Trim.Length = 0 Or .Package_Length.Trim.Length = 0 Or .Package_Weight.Trim.Length = 0 Or .Package_Width.Trim.Length = 0 Or My.Settings.AskForData = 2 Then
                                                    'Höhe nicht angegeben
                                                    ' ShowDialog runs a modal message loop, and a
                                                    ' Windows Forms timer ticks through that loop on the
                                                    ' UI thread. A timer still running here would
                                                    ' re-enter this handler while the dialog is open, so
                                                    ' it is stopped for the dialog and restarted only if
                                                    ' it was running before.
                                                    Dim bTime As Boolean = False
                                                    If TimerScandir.Enabled = True Then
                                                        bTime = True
                                                        DisableTimer()
                                                    End If
                                                    ' Using disposes the editor once ShowDialog returns.
                                                    ' The dialog receives the table row dr, not
                                                    ' myShipment.
                                                    Using frmEdit As New CSV2Shipcloud.frmEdit(dr)
                                                        frmEdit.ShowDialog()
                                                    End Using
                                                    ' Commits any changes made to the row while the
                                                    ' dialog was open.
                                                    DataSetShippings.AcceptChanges()
                                                    If bTime = True Then
                                                        EnableTimer()
                                                    End If

                                                End If
                                            End If

                                            'Treeview & DataSet aktualisieren
                                            CheckTable()
                                            ' Refresh repaints the form at once, so the new row
                                            ' shows while this handler still holds the UI thread
                                            ' for the rest of the file.
                                            Me.Refresh()


                                            ' Only LabelGeneration 0 creates labels here; with any
                                            ' other value the row is just kept in the table.
                                            If My.Settings.LabelGeneration = 0 Then
                                                'Create Label!

                                                If My.Settings.MinAutoQuality = 0 Or dr.Adress_Quality = "GUT" Or (My.Settings.MinAutoQuality = 1 And dr.Adress_Quality = "OK") Or My.Settings.UseGeocoding = False Then
                                                    ' The quality gate above passes when MinAutoQuality
                                                    ' is 0, when the row's Adress_Quality is GUT, when
                                                    ' it is OK with MinAutoQuality 1, or when
                                                    ' UseGeocoding is off. With MinAutoQuality 2 and
                                                    ' quality OK, the row stays without a label and the
                                                    ' low-quality message is logged.
                                                    If .CheckMandatoryFields() = True Then
                                                        ' Or evaluates both sides, so CheckFieldLenghts
                                                        ' still runs when TrimValues is set, but its result
                                                        ' is then ignored.
                                                        If My.Settings.TrimValues = True Or .CheckFieldLenghts() = True Then
                                                            ' On True, the steps below read Shipcloud_ID,
                                                            ' TrackingNumber, TrackingURL, LabelURL and Price
                                                            ' from the object, copy them to the row and use them
                                                            ' for the download.
                                                            If .CreateShipping(True) = True Then
                                                                Log("Label erstellt: " & .Shipcloud_Response, LogType.Log_Info)
                                                                Log("Shipcloud ID:" & .Shipcloud_ID, LogType.Log_Info)
                                                                Log("Trackingnr:" & .TrackingNumber, LogType.Log_Info)
                                                                Log("Label URL:" & .LabelURL, LogType.Log_Info)
                                                                Log("Preis: " & .Price & " €", LogType.Log_Info)

                                                                'Label downloaden
                                                                Dim strDLPath As String = txtArbeitsverzeichnis.Text & "\" & .TrackingNumber.ToLower.Replace("https://", "").Replace("/", "").Replace(".", "") & ".pdf"
                                                                Log("Label Download zu:" & strDLPath, LogType.Log_Info)

                                                                'DataSet aktualisieren
                                                                dr.Label_Created = True
                                                                ' The row is updated before the download, so a
                                                                ' shipment that was created keeps its ID, tracking
                                                                ' data and price even when the label cannot be
                                                                ' fetched.
                                                                dr.Shipcloud_ID = .Shipcloud_ID
                                                                dr.Tracking_Number = .TrackingNumber
                                                                dr.Tracking_URL = .TrackingURL
                                                                dr.Price = .Price
                                                                dr.Label_Path = strDLPath

                                                                dr.Label_Created_Date = Now
                                                                dr.Shipment_Created = True
                                                                dr.Shipment_Created_Date = Now
                                                                DataSetShippings.AcceptChanges()
                                                                grdLabels.AutoResizeColumns()

                                                                ' The two fixed widths are set after
                                                                ' AutoResizeColumns, which would otherwise overwrite
                                                                ' them.
                                                                grdLabels.Columns("Adress_Quality").Width = 13
                                                                grdLabels.Columns("ShipcloudError").Width = 30

                                                                Try
                                                                    ' Saving here, before the download and the follow-up
                                                                    ' actions, puts the new shipment on disk even if a
                                                                    ' later step throws.
                                                                    DataSetShippings.WriteXml(GetShippingsXMLPath)
                                                                Catch ex As Exception
                                                                    Log("Fehler, Tabelle konnte nicht gespeichert werden:" & ex.Message, LogType.Log_Error)
                                                                End Try

                                                                'download label
                                                                Try
                                                                    ' A failed download is only logged; the File.Exists
                                                                    ' test below decides what follows.
                                                                    My.Computer.Network.DownloadFile(.LabelURL, strDLPath)
                                                                Catch ex As Exception
                                                                    Log("Label konnte nicht heruntergeladen werden:" & ex.Message, LogType.Log_Error)
                                                                End Try

                                                                ' WriteOutCSV, opening, printing and the script run
                                                                ' only when a file exists at the label path; they
                                                                ' receive myShipment and the path, not the table
                                                                ' row.
                                                                If File.Exists(strDLPath) = True Then

                                                                    WriteOutCSV(myShipment)

                                                                    'Open Label
                                                                    If My.Settings.AutoOpen = True Then
                                                                        Log("My.Settings.AutoOpen = True", LogType.Log_Debug)
                                                                        ' Process.Start with a document path lets the shell
                                                                        ' open it with the program registered for that file
                                                                        ' type.
                                                                        System.Diagnostics.Process.Start(strDLPath)
                                                                    End If

                                                                    'Autoprint
                                                                    If My.Settings.AutoPrint = True Then
                                                                        Log("My.Settings.AutoPrint = True", LogType.Log_Debug)
                                                                        ' PrintDoc receives only the path; it runs after the
                                                                        ' open step, so with both settings on, the file is
                                                                        ' opened and printed.
                                                                        PrintDoc(strDLPath)
                                                                    End If

                                                                    'OwnScript
                                                                    If My.Settings.UseOwnScript = True Then
                                                                        Log("My.Settings.UseOwnScript = True", LogType.Log_Debug)
                                                                        OwnScript(strDLPath, .TrackingNumber, .Reference_Number, .Carrier, .TrackingURL, .To_First_Name, .To_Last_Name, .To_Company)
                                                                    End If
                                                                Else
                                                                    ' Only the path is cleared: Label_Created, the
                                                                    ' tracking data and the price stay on the row, and
                                                                    ' the Finally block's WriteXml saves that state.
                                                                    dr.Label_Path = ""
                                                                    Log("Labeldownload fehlgeschlagen!", LogType.Log_Error)

                                                                End If

                                                            Else
                                                                ' The error text is stored in the row's
                                                                ' ShipcloudError field and saved with the table by
                                                                ' the Finally block.
                                                                dr.ShipcloudError = .ErrorString
                                                                DataSetShippings.AcceptChanges()
                                                                Log("Shipcloud Fehler: " & .ErrorString, LogType.Log_Error)
                                                            End If
                                                        Else
                                                            Log("Fehler - Pflichtfelder zu lang!", LogType.Log_Error)
                                                        End If
                                                    Else
                                                        ' Rows that fail the mandatory or length check stay
                                                        ' in the table without a label, and this code sets
                                                        ' no ShipcloudError for them; only the log says why.
                                                        Log("Fehler - Pflichtfelder nicht gefüllt!", LogType.Log_Error)
                                                    End If
                                                Else
                                                    Log("Adressqualität zu niedrig für automatische Verarbeitung", LogType.Log_Info)
                                                End If
                                            End If

                                        End With
                                    End If

                                End While

                                If bEnab = True Then
                                    cmdStartWorker.PerformClick()
                                    CheckTable()
                                End If

                            End If
                        Catch ex As Exception
                            ' Any error while reading rows ends this file here. Rows processed
                            ' before it are already in the table, and the file stays in the work
                            ' folder.
                            Log("Fehler bei CSV-Verarbeitung: " & ex.Message, LogType.Log_Error)
                        Finally
                            Try
                                ' This Finally saves the table after each file that reached the
                                ' column check, whatever happened, so rows added before an error
                                ' are kept on disk.
                                DataSetShippings.WriteXml(GetShippingsXMLPath)
                            Catch exex As Exception
                                Log("Fehler, Tabelle konnte nicht gespeichert werden:" & exex.Message, LogType.Log_Error)
                            End Try
                        End Try

                        ' Close comes after the Try, so it is reached on success and after caught
                        ' CSV errors, and it releases the moved file for other programs.
                        fsIn.Close()
                        fsIn = Nothing
                        myCSV = Nothing
                    Else
                        Log("Warnung! Datei hat nicht die Endung CSV, übersprungen: " & dra.Name & " - im Eingabeverzeichnis sollten nur CSV-Dateien abgelegt werden", LogType.Log_Warning)
                    End If
                Else
                    Log("Datei übersprungen wegen Stop/Fehler!", LogType.Log_Debug)
                End If


            Next

        Catch ex As Exception
            ' Reaching this catch ends the loop, so the files after the failing one wait for the
            ' next tick. A file whose FileStream failed has already been moved to the work folder.
            Log("Fehler beim Import: " & ex.Message, LogType.Log_Error)
        Finally
            Try
                ' The table is written at the end of every tick, also when the folder was empty.
                DataSetShippings.WriteXml(GetShippingsXMLPath)
            Catch exex As Exception
                Log("Fehler, Tabelle konnte nicht gespeichert werden:" & exex.Message, LogType.Log_Error)
            End Try
        End Try

    End Sub

End Class
