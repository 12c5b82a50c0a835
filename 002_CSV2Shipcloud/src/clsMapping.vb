' Holds the column names that the rest of the program looks up for each shipping field, and lets a
' small semicolon-separated mapping file rename them. Each property starts out equal to its own
' key, such as "to[city]". ReadMappingFromFile opens the mapping file and reads its header row as
' the list of keys. It then takes the first data row as the replacement names and overwrites each
' property from that row. A property falls back to its key whenever its column is missing, blank
' or unreadable. A caller therefore only needs to call ReadMappingFromFile once before reading the
' properties; without that call the defaults stand.
Imports Kent.Boogaart.KBCsv

''' <summary>
''' Stores one mapping entry per shipping field as a public read/write string property, so other
''' code can read the current names or set them directly. ReadMappingFromFile is the only method
''' here that changes them in bulk.
''' </summary>
Public Class clsMapping

#Region "Mapping Properties"
    ''' <summary>
    ''' Each default is the same text that the mapping file must use as its header for that field.
    ''' This lets a property with no override keep its key as its name. When adding a field, keep
    ''' three strings identical: the default here, the lookup key in ReadMappingFromFile, and the
    ''' fallback literal there.
    ''' </summary>
    Public Property FN_To_Company As String = "to[company]"
    Public Property FN_To_First_Name As String = "to[first_name]"
    Public Property FN_To_Last_Name As String = "to[last_name]"
    Public Property FN_To_Street As String = "to[street]"
    Public Property FN_To_Street_No As String = "to[street_no]"
    Public Property FN_To_City As String = "to[city]"
    Public Property FN_To_Zip_Code As String = "to[zip_code]"
    Public Property FN_To_Country As String = "to[country]"
    Public Property FN_To_Care_of As String = "to[care_of]"
    Public Property FN_To_State As String = "to[state]"
    Public Property FN_To_Phone As String = "to[phone]"
    ''' <summary>
    ''' Holds the carrier key; its mapping block is the first one processed, though the blocks do
    ''' not depend on each other's order.
    ''' </summary>
    Public Property FN_carrier As String = "carrier"
    ''' <summary>
    ''' The package size and weight keys share the "package[...]" prefix. They are mapped
    ''' independently, so a file may rename only some of them.
    ''' </summary>
    Public Property FN_Package_Length As String = "package[length]"
    Public Property FN_Package_Width As String = "package[width]"
    Public Property FN_Package_Height As String = "package[height]"
    Public Property FN_Package_Weight As String = "package[weight]"
    ''' <summary>
    ''' Keys can nest two levels deep in the same bracket form, e.g.
    ''' "package[declared_value][amount]"; the mapping file header must repeat that full text
    ''' exactly.
    ''' </summary>
    Public Property FN_Package_Declared_Value_Amount = "package[declared_value][amount]"
    Public Property FN_Package_Declared_Value_Currency = "package[declared_value][currency]"
    Public Property FN_date As String = "date"
    Public Property FN_Notification_Email As String = "notification_email"
    Public Property FN_Service As String = "service"
    Public Property FN_Reference_Number As String = "reference_number"
    Public Property FN_Description As String = "description"
    ''' <summary>
    ''' The sender keys mirror the recipient keys above one for one with the "from" prefix instead
    ''' of "to".
    ''' </summary>
    Public Property FN_From_Company As String = "from[company]"
    Public Property FN_From_First_Name As String = "from[first_name]"
    Public Property FN_From_Last_Name As String = "from[last_name]"
    Public Property FN_From_Street As String = "from[street]"
    Public Property FN_From_Street_No As String = "from[street_no]"
    Public Property FN_From_City As String = "from[city]"
    Public Property FN_From_Zip_Code As String = "from[zip_code]"
    Public Property FN_From_Country As String = "from[country]"
    Public Property FN_From_Care_of As String = "from[care_of]"
    Public Property FN_From_State As String = "from[state]"
    Public Property FN_From_Phone As String = "from[phone]"
    ''' <summary>
    ''' Each additional-service key is mapped on its own, so each keeps its default unless the
    ''' file's header names it exactly.
    ''' </summary>
    Public Property FN_additional_services_name As String = "additional_services[name]"
    Public Property FN_additional_services_properties_amount As String = "additional_services[properties][amount]"
    Public Property FN_additional_services_properties_currency As String = "additional_services[properties][currency]"
    Public Property FN_additional_services_properties_bank_account_holder As String = "additional_services[properties][bank_account_holder]"
    Public Property FN_additional_services_properties_bank_name As String = "additional_services[properties][bank_name]"
    Public Property FN_additional_services_properties_bank_account_number As String = "additional_services[properties][bank_account_number]"
    Public Property FN_additional_services_properties_bank_code As String = "additional_services[properties][bank_code]"
    Public Property FN_additional_services_properties_email As String = "additional_services[properties][email]"
    Public Property FN_additional_services_properties_language As String = "additional_services[properties][language]"
    Public Property FN_Package_Type As String = "package[type]"
    Public Property FN_pickup_earliest As String = "pickup_earliest"
    Public Property FN_pickup_latest As String = "pickup_latest"
    ''' <summary>
    ''' The mapping lookup treats apikey like any other key: the stored value is a column name, not
    ''' the contents of that column.
    ''' </summary>
    Public Property FN_apikey As String = "apikey"
    ''' <summary>
    ''' The trackingnumber key is mapped the same way as the shipment fields, by its own block near
    ''' the end of ReadMappingFromFile.
    ''' </summary>
    Public Property FN_trackingnumber As String = "trackingnumber"
#End Region


    ''' <summary>
    ''' Reads the mapping file in two steps: the header row supplies the keys, and the first data
    ''' row below it supplies the replacement names. Example file: "carrier;to[city]" then
    ''' "Versender;Ort". That yields FN_carrier = "Versender" and FN_To_City = "Ort", while each
    ''' other property is set back to its own key. Each field has its own Try block, so one bad
    ''' column never stops the others. Failures are logged and never rethrown to the caller.
    ''' </summary>
    Sub ReadMappingFromFile(MappingFile As String)
        ' The path is logged before any checks, so a failed call still shows which file was
        ' attempted.
        Log("ReadMappingFromFile: " & MappingFile, LogType.Log_Info)

        Try
            ' Paths of three characters or fewer are skipped silently and the properties keep
            ' their current values; "a.b" is skipped, while "m.csv" (5 characters) proceeds. A
            ' Nothing path makes Trim throw, which the outermost catch logs.
            If MappingFile.Trim.Length > 3 Then
                ' FileMode.Open requires the file to exist. A missing file throws here, and that
                ' goes straight to the outer catch with every property untouched.
                Dim FStream As New System.IO.FileStream(MappingFile, IO.FileMode.Open)
                ' System.Text.Encoding.Default decodes with the platform's default code page. A
                ' mapping file saved in a different encoding can garble non-ASCII column names,
                ' which then will not match the source data.
                Dim myCSV As New CsvReader(FStream, System.Text.Encoding.Default)
                ' The separator must be set before the first read. A comma-separated mapping file
                ' would be read as one single column named by the whole header line.
                myCSV.ValueSeparator = ";"

                ' Read in and process the header record.
                Try
                    ' ReadHeaderRecord consumes the first line and makes its values the names that
                    ' the dataRecord("...") indexer looks up below.
                    myCSV.ReadHeaderRecord()
                Catch ex As Exception
                    ' Processing continues after a header failure. Any resulting exception from
                    ' HeaderRecord or the data row is caught by the surrounding block's catch
                    ' further down.
                    Log("Fehler ReadMappingFromFile.ReadHeaderRecord(): " & ex.Message, LogType.Log_Error)
                End Try

                Try
                    ' Logging the header here also acts as a check: if no header was read, this
                    ' line throws and the per-field blocks are skipped.
                    Log(myCSV.HeaderRecord.ToString, LogType.Log_Info)
                    ' Only the first data row is read, so any further rows in the mapping file are
                    ' ignored.
                    Dim dataRecord As DataRecord = myCSV.ReadDataRecord()
                    ' If there is no usable data row, this line throws before any property is
                    ' touched, so the earlier values survive.
                    Log("Mapping: Neue Zeile: " & dataRecord.ToString, LogType.Log_Info)

                    'carrier
                    Try
                        ' The lookup happens inside the log call as well. A key missing from the
                        ' header therefore throws here, before the assignment, and control jumps
                        ' to the catch that restores the default.
                        Log("Mapping: carrier: " & dataRecord("carrier"), LogType.Log_Info)
                        ' ToString and Trim strip surrounding spaces from the cell, so " Versender
                        ' " is stored as "Versender".
                        FN_carrier = dataRecord("carrier").ToString.Trim
                        ' A cell that is empty or only whitespace becomes "" after Trim and is
                        ' treated as "not mapped": the property gets its key back rather than an
                        ' empty column name.
                        If FN_carrier = "" Then FN_carrier = "carrier"
                    Catch ex As Exception
                        ' A missing column is logged at info level, not as an error, because
                        ' leaving a field unmapped is a normal case.
                        Log("Mapping: No carrier  => default mapping", LogType.Log_Info)
                        ' The catch sets the default rather than leaving the property alone. A
                        ' second call with a different file thus fully replaces the mapping of the
                        ' first instead of mixing the two.
                        FN_carrier = "carrier"
                    End Try

                    'package[weight]
                    Try
                        ' Weight is handled before the three dimensions, but the blocks share no
                        ' state beyond dataRecord, so their order can change freely.
                        Log("Mapping: package[weight]: " & dataRecord("package[weight]"), LogType.Log_Info)
                        ' Example: header "package[weight]" with data cell "Gewicht" stores
                        ' "Gewicht" here.
                        FN_Package_Weight = dataRecord("package[weight]").ToString.Trim
                        If FN_Package_Weight = "" Then FN_Package_Weight = "package[weight]"
                    Catch ex As Exception
                        Log("Mapping: No package[weight] => default mapping", LogType.Log_Info)
                        FN_Package_Weight = "package[weight]"
                    End Try


                    'package[length]
                    Try
                        ' The length, width and height blocks repeat the weight pattern; each
                        ' reads only its own header key.
                        Log("Mapping: package[length]: " & dataRecord("package[length]"), LogType.Log_Info)
                        FN_Package_Length = dataRecord("package[length]").ToString.Trim
                        If FN_Package_Length = "" Then FN_Package_Length = "package[length]"
                    Catch ex As Exception
                        Log("Mapping: No package[length] => default mapping", LogType.Log_Info)
                        FN_Package_Length = "package[length]"
                    End Try

                    'package[width]
                    Try
                        Log("Mapping: package[width]: " & dataRecord("package[width]"), LogType.Log_Info)
                        ' Example: a data cell of " Breite" becomes "Breite" after Trim.
                        FN_Package_Width = dataRecord("package[width]").ToString.Trim
                        If FN_Package_Width = "" Then FN_Package_Width = "package[width]"
                    Catch ex As Exception
                        Log("Mapping: No package[width] => default mapping", LogType.Log_Info)
                        FN_Package_Width = "package[width]"
                    End Try

                    'package[height]
                    Try
                        Log("Mapping: package[height]: " & dataRecord("package[height]"), LogType.Log_Info)
                        ' If the header has package[height] but the data row has fewer cells, the
                        ' lookup may throw and the default is restored in the catch.
                        FN_Package_Height = dataRecord("package[height]").ToString.Trim
                        If FN_Package_Height = "" Then FN_Package_Height = "package[height]"
                    Catch ex As Exception
                        Log("Mapping: No package[height] => default mapping", LogType.Log_Info)
                        FN_Package_Height = "package[height]"
                    End Try

                    'description
                    Try
                        Log("Mapping: description: " & dataRecord("description"), LogType.Log_Info)
                        ' The description mapping follows the same three outcomes: the mapped
                        ' name, the key for a blank cell, or the key after an exception.
                        FN_Description = dataRecord("description").ToString.Trim
                        If FN_Description = "" Then FN_Description = "description"
                    Catch ex As Exception
                        Log("Mapping: No description => default mapping", LogType.Log_Info)
                        FN_Description = "description"
                    End Try

                    'date
                    Try
                        Log("Mapping: date: " & dataRecord("date"), LogType.Log_Info)
                        ' Only the column name for the date is mapped here; the date values
                        ' themselves are not read or checked in this method.
                        FN_date = dataRecord("date").ToString.Trim
                        If FN_date = "" Then FN_date = "date"
                    Catch ex As Exception
                        Log("Mapping: No date => default mapping", LogType.Log_Info)
                        FN_date = "date"
                    End Try

                    'reference_number
                    Try
                        Log("Mapping: reference_number: " & dataRecord("reference_number"), LogType.Log_Info)
                        ' Example: header "reference_number" with data cell "Auftrag" stores
                        ' "Auftrag".
                        FN_Reference_Number = dataRecord("reference_number").ToString.Trim
                        If FN_Reference_Number = "" Then FN_Reference_Number = "reference_number"
                    Catch ex As Exception
                        Log("Mapping: No reference_number => default mapping", LogType.Log_Info)
                        FN_Reference_Number = "reference_number"
                    End Try

                    'to_Company
                    Try
                        Log("Mapping: to[company]: " & dataRecord("to[company]"), LogType.Log_Info)
                        ' The recipient blocks start here. Each reads a key with the "to[" prefix
                        ' that must match the header text exactly, brackets included.
                        FN_To_Company = dataRecord("to[company]").ToString.Trim
                        If FN_To_Company = "" Then FN_To_Company = "to[company]"
                    Catch ex As Exception
                        Log("Mapping: No to[company] => default mapping", LogType.Log_Info)
                        FN_To_Company = "to[company]"
                    End Try

                    'to_Phone
                    Try
                        Log("Mapping: to[phone]: " & dataRecord("to[phone]"), LogType.Log_Info)
                        ' Example with a blank cell: header "to[phone]" and data ";" leave
                        ' FN_To_Phone as "to[phone]" after the blank check.
                        FN_To_Phone = dataRecord("to[phone]").ToString.Trim
                        If FN_To_Phone = "" Then FN_To_Phone = "to[phone]"
                    Catch ex As Exception
                        Log("Mapping: No to[phone] => default mapping", LogType.Log_Info)
                        FN_To_Phone = "to[phone]"
                    End Try

                    'to[state]
                    Try
                        Log("Mapping: to[state]: " & dataRecord("to[state]"), LogType.Log_Info)
                        ' State and care_of are optional address parts, but they are mapped the
                        ' same way as the required-looking ones.
                        FN_To_State = dataRecord("to[state]").ToString.Trim
                        If FN_To_State = "" Then FN_To_State = "to[state]"
                    Catch ex As Exception
                        Log("Mapping: No to[state] => default mapping", LogType.Log_Info)
                        FN_To_State = "to[state]"
                    End Try

                    'to[care_of]
                    Try
                        Log("Mapping: to[care_of]: " & dataRecord("to[care_of]"), LogType.Log_Info)
                        FN_To_Care_of = dataRecord("to[care_of]").ToString.Trim
                        If FN_To_Care_of = "" Then FN_To_Care_of = "to[care_of]"
                    Catch ex As Exception
                        Log("Mapping: No to[care_of] => default mapping", LogType.Log_Info)
                        FN_To_Care_of = "to[care_of]"
                    End Try

                    'to_Last_Name
                    Try
                        Log("Mapping: to[last_name]: " & dataRecord("to[last_name]"), LogType.Log_Info)
                        ' Last name is processed before first name here; the order has no effect
                        ' because each block writes only its own property.
                        FN_To_Last_Name = dataRecord("to[last_name]").ToString.Trim
                        If FN_To_Last_Name = "" Then FN_To_Last_Name = "to[last_name]"
                    Catch ex As Exception
                        Log("Mapping: No to[last_name] => default mapping", LogType.Log_Info)
                        FN_To_Last_Name = "to[last_name]"
                    End Try

                    'to_First_Name
                    Try
                        Log("Mapping: to[first_name]: " & dataRecord("to[first_name]"), LogType.Log_Info)
                        FN_To_First_Name = dataRecord("to[first_name]").ToString.Trim
                        If FN_To_First_Name = "" Then FN_To_First_Name = "to[first_name]"
                    Catch ex As Exception
                        Log("Mapping: No to[first_name] => default mapping", LogType.Log_Info)
                        FN_To_First_Name = "to[first_name]"
                    End Try

                    'to_Street
                    Try
                        Log("Mapping: to[street]: " & dataRecord("to[street]"), LogType.Log_Info)
                        ' Street and street number are separate keys, so a source with a combined
                        ' street column can map only one of them.
                        FN_To_Street = dataRecord("to[street]").ToString.Trim
                        If FN_To_Street = "" Then FN_To_Street = "to[street]"
                    Catch ex As Exception
                        Log("Mapping: No to[street] => default mapping", LogType.Log_Info)
                        FN_To_Street = "to[street]"
                    End Try

                    'to_Street_no
                    Try
                        Log("Mapping: to[street_no]: " & dataRecord("to[street_no]"), LogType.Log_Info)
                        FN_To_Street_No = dataRecord("to[street_no]").ToString.Trim
                        If FN_To_Street_No = "" Then FN_To_Street_No = "to[street_no]"
                    Catch ex As Exception
                        Log("Mapping: No to[street_no] => default mapping", LogType.Log_Info)
                        FN_To_Street_No = "to[street_no]"
                    End Try

                    'to_City
                    Try
                        Log("Mapping: to[city]: " & dataRecord("to[city]"), LogType.Log_Info)
                        ' Example: header "to[city]" and data "Ort" give FN_To_City = "Ort".
                        FN_To_City = dataRecord("to[city]").ToString.Trim
                        If FN_To_City = "" Then FN_To_City = "to[city]"
                    Catch ex As Exception
                        Log("Mapping: No to[city] => default mapping", LogType.Log_Info)
                        FN_To_City = "to[city]"
                    End Try

                    'to_Zip_code 
                    Try
                        Log("Mapping: to[zip_code]: " & dataRecord("to[zip_code]"), LogType.Log_Info)
                        ' Example: header "to[zip_code]" and data "PLZ" store "PLZ"; a header
                        ' spelled "to[zip]" would not match and the default is restored.
                        FN_To_Zip_Code = dataRecord("to[zip_code]").ToString.Trim
                        If FN_To_Zip_Code = "" Then FN_To_Zip_Code = "to[zip_code]"
                    Catch ex As Exception
                        Log("Mapping: No to[zip_code] => default mapping", LogType.Log_Info)
                        FN_To_Zip_Code = "to[zip_code]"
                    End Try

                    'to_Country 
                    Try
                        Log("Mapping: to[country]: " & dataRecord("to[country]"), LogType.Log_Info)
                        ' The country mapping only names the column; no check of country values
                        ' happens in this method.
                        FN_To_Country = dataRecord("to[country]").ToString.Trim
                        If FN_To_Country = "" Then FN_To_Country = "to[country]"
                    Catch ex As Exception
                        Log("Mapping: No to[country] => default mapping", LogType.Log_Info)
                        FN_To_Country = "to[country]"
                    End Try

                    'notification_email
                    Try
                        Log("Mapping: notification_email: " & dataRecord("notification_email"), LogType.Log_Info)
                        ' Same pattern for the notification email column name.
                        FN_Notification_Email = dataRecord("notification_email").ToString.Trim
                        If FN_Notification_Email = "" Then FN_Notification_Email = "notification_email"
                    Catch ex As Exception
                        Log("Mapping: No notification_email => default mapping", LogType.Log_Info)
                        FN_Notification_Email = "notification_email"
                    End Try

                    'service
                    Try
                        Log("Mapping: service: " & dataRecord("service"), LogType.Log_Info)
                        ' Example: header "service" with data "Versandart" stores "Versandart".
                        FN_Service = dataRecord("service").ToString.Trim
                        If FN_Service = "" Then FN_Service = "service"
                    Catch ex As Exception
                        Log("Mapping: No service => default mapping", LogType.Log_Info)
                        FN_Service = "service"
                    End Try

                    'From_Company
                    Try
                        Log("Mapping: from[company]: " & dataRecord("from[company]"), LogType.Log_Info)
                        ' The sender blocks start here and follow the recipient blocks in the same
                        ' field order, with the "from[" prefix.
                        FN_From_Company = dataRecord("from[company]").ToString.Trim
                        If FN_From_Company = "" Then FN_From_Company = "from[company]"
                    Catch ex As Exception
                        Log("Mapping: No from[company] => default mapping", LogType.Log_Info)
                        FN_From_Company = "from[company]"
                    End Try

                    'From_Phone
                    Try
                        Log("Mapping: from[phone]: " & dataRecord("from[phone]"), LogType.Log_Info)
                        ' A header listing "from[phone]" twice is read by whatever the CSV library
                        ' does for duplicate names; that outcome lands either in the mapped value
                        ' or in the catch.
                        FN_From_Phone = dataRecord("from[phone]").ToString.Trim
                        If FN_From_Phone = "" Then FN_From_Phone = "from[phone]"
                    Catch ex As Exception
                        Log("Mapping: No from[phone] => default mapping", LogType.Log_Info)
                        FN_From_Phone = "from[phone]"
                    End Try

                    'from_State
                    Try
                        Log("Mapping: from[state]: " & dataRecord("from[state]"), LogType.Log_Info)
                        FN_From_State = dataRecord("from[state]").ToString.Trim
                        If FN_From_State = "" Then FN_From_State = "from[state]"
                    Catch ex As Exception
                        Log("Mapping: No from[state] => default mapping", LogType.Log_Info)
                        FN_From_State = "from[state]"
                    End Try

                    'from_Care_of
                    Try
                        Log("Mapping: from[care_of]: " & dataRecord("from[care_of]"), LogType.Log_Info)
                        FN_From_Care_of = dataRecord("from[care_of]").ToString.Trim
                        If FN_From_Care_of = "" Then FN_From_Care_of = "from[care_of]"
                    Catch ex As Exception
                        Log("Mapping: No from[care_of] => default mapping", LogType.Log_Info)
                        FN_From_Care_of = "from[care_of]"
                    End Try

                    'From_Last_Name
                    Try
                        Log("Mapping: from[last_name]: " & dataRecord("from[last_name]"), LogType.Log_Info)
                        ' Example: header "from[last_name]" with data "Absender Name" keeps the
                        ' inner space and stores "Absender Name".
                        FN_From_Last_Name = dataRecord("from[last_name]").ToString.Trim
                        If FN_From_Last_Name = "" Then FN_From_Last_Name = "from[last_name]"
                    Catch ex As Exception
                        Log("Mapping: No from[last_name] => default mapping", LogType.Log_Info)
                        FN_From_Last_Name = "from[last_name]"
                    End Try

                    'From_First_Name
                    Try
                        Log("Mapping: from[first_name]: " & dataRecord("from[first_name]"), LogType.Log_Info)
                        FN_From_First_Name = dataRecord("from[first_name]").ToString.Trim
                        If FN_From_First_Name = "" Then FN_From_First_Name = "from[first_name]"
                    Catch ex As Exception
                        Log("Mapping: No from[first_name] => default mapping", LogType.Log_Info)
                        FN_From_First_Name = "from[first_name]"
                    End Try

                    'From_Street
                    Try
                        Log("Mapping: from[street]: " & dataRecord("from[street]"), LogType.Log_Info)
                        FN_From_Street = dataRecord("from[street]").ToString.Trim
                        If FN_From_Street = "" Then FN_From_Street = "from[street]"
                    Catch ex As Exception
                        Log("Mapping: No from[street] => default mapping", LogType.Log_Info)
                        FN_From_Street = "from[street]"
                    End Try

                    'From_Street_no
                    Try
                        Log("Mapping: from[street_no]: " & dataRecord("from[street_no]"), LogType.Log_Info)
                        ' Sender street number, mapped independently of the sender street above.
                        FN_From_Street_No = dataRecord("from[street_no]").ToString.Trim
                        If FN_From_Street_No = "" Then FN_From_Street_No = "from[street_no]"
                    Catch ex As Exception
                        Log("Mapping: No from[street_no] => default mapping", LogType.Log_Info)
                        FN_From_Street_No = "from[street_no]"
                    End Try

                    'from_City
                    Try
                        Log("Mapping: from[city]: " & dataRecord("from[city]"), LogType.Log_Info)
                        FN_From_City = dataRecord("from[city]").ToString.Trim
                        If FN_From_City = "" Then FN_From_City = "from[city]"
                    Catch ex As Exception
                        Log("Mapping: No from[city] => default mapping", LogType.Log_Info)
                        FN_From_City = "from[city]"
                    End Try

                    'from_Zip_code
                    Try
                        Log("Mapping: from[zip_code]: " & dataRecord("from[zip_code]"), LogType.Log_Info)
                        ' Example: a data cell of "   " is trimmed to "" and the blank check
                        ' restores "from[zip_code]".
                        FN_From_Zip_Code = dataRecord("from[zip_code]").ToString.Trim
                        If FN_From_Zip_Code = "" Then FN_From_Zip_Code = "from[zip_code]"
                    Catch ex As Exception
                        Log("Mapping: No from[zip_code] => default mapping", LogType.Log_Info)
                        FN_From_Zip_Code = "from[zip_code]"
                    End Try

                    'from_Country
                    Try
                        Log("Mapping: from[country]: " & dataRecord("from[country]"), LogType.Log_Info)
                        ' The last sender field; the blocks after it cover pickup times, package
                        ' type, declared value and additional services.
                        FN_From_Country = dataRecord("from[country]").ToString.Trim
                        If FN_From_Country = "" Then FN_From_Country = "from[country]"
                    Catch ex As Exception
                        Log("Mapping: No from[country] => default mapping", LogType.Log_Info)
                        FN_From_Country = "from[country]"
                    End Try

                    'pickup_earliest 
                    Try
                        Log("Mapping: pickup_earliest: " & dataRecord("pickup_earliest"), LogType.Log_Info)
                        ' Pickup earliest and latest are separate keys; mapping one does not imply
                        ' the other.
                        FN_pickup_earliest = dataRecord("pickup_earliest").ToString.Trim
                        If FN_pickup_earliest = "" Then FN_pickup_earliest = "pickup_earliest"
                    Catch ex As Exception
                        Log("Mapping: No ickup_earliest => default mapping", LogType.Log_Info)
                        FN_pickup_earliest = "pickup_earliest"
                    End Try

                    'pickup_latest 
                    Try
                        Log("Mapping: pickup_latest: " & dataRecord("pickup_latest"), LogType.Log_Info)
                        FN_pickup_latest = dataRecord("pickup_latest").ToString.Trim
                        If FN_pickup_latest = "" Then FN_pickup_latest = "pickup_latest"
                    Catch ex As Exception
                        Log("Mapping: No pickup_latest => default mapping", LogType.Log_Info)
                        FN_pickup_latest = "pickup_latest"
                    End Try

                    'package[type] 
                    Try
                        Log("Mapping: package[type]: " & dataRecord("package[type]"), LogType.Log_Info)
                        ' Example: header "package[type]" with data "Typ" stores "Typ".
                        FN_Package_Type = dataRecord("package[type]").ToString.Trim
                        If FN_Package_Type = "" Then FN_Package_Type = "package[type]"
                    Catch ex As Exception
                        Log("Mapping: No package[type] => default mapping", LogType.Log_Info)
                        FN_Package_Type = "package[type]"
                    End Try

                    'package[declared_value][amount]
                    Try
                        Log("Mapping: package[declared_value][amount]: " & dataRecord("package[declared_value][amount]"), LogType.Log_Info)
                        ' The lookup key contains two bracket pairs. The header cell must hold
                        ' exactly "package[declared_value][amount]" to match.
                        FN_Package_Declared_Value_Amount = dataRecord("package[declared_value][amount]").ToString.Trim
                        If FN_Package_Declared_Value_Amount = "" Then FN_Package_Declared_Value_Amount = "package[declared_value][amount]"
                    Catch ex As Exception
                        Log("Mapping: No package[declared_value][amount] => default mapping", LogType.Log_Info)
                        FN_Package_Declared_Value_Amount = "package[declared_value][amount]"
                    End Try

                    'package[declared_value][currency]
                    Try
                        Log("Mapping: package[declared_value][currency]: " & dataRecord("package[declared_value][currency]"), LogType.Log_Info)
                        ' Currency is mapped separately from the amount, so a file may rename one
                        ' and leave the other at its default.
                        FN_Package_Declared_Value_Currency = dataRecord("package[declared_value][currency]").ToString.Trim
                        If FN_Package_Declared_Value_Currency = "" Then FN_Package_Declared_Value_Currency = "package[declared_value][currency]"
                    Catch ex As Exception
                        Log("Mapping: No package[declared_value][currency] => default mapping", LogType.Log_Info)
                        FN_Package_Declared_Value_Currency = "package[declared_value][currency]"
                    End Try

                    'additional_services[name] 
                    Try
                        Log("Mapping: additional_services[name]: " & dataRecord("additional_services[name]"), LogType.Log_Info)
                        ' The additional-service name comes first among the nine
                        ' additional_services blocks; the property blocks after it do not depend
                        ' on it here.
                        FN_additional_services_name = dataRecord("additional_services[name]").ToString.Trim
                        If FN_additional_services_name = "" Then FN_additional_services_name = "additional_services[name]"
                    Catch ex As Exception
                        Log("Mapping: No additional_services[name] => default mapping", LogType.Log_Info)
                        FN_additional_services_name = "additional_services[name]"
                    End Try


                    'additional_services[properties][amount] 
                    Try
                        Log("Mapping: additional_services[properties][amount]: " & dataRecord("additional_services[properties][amount]"), LogType.Log_Info)
                        ' Example: header "additional_services[properties][amount]" with data
                        ' "Nachnahme" stores "Nachnahme".
                        FN_additional_services_properties_amount = dataRecord("additional_services[properties][amount]").ToString.Trim
                        If FN_additional_services_properties_amount = "" Then FN_additional_services_properties_amount = "additional_services[properties][amount]"
                    Catch ex As Exception
                        Log("Mapping: No additional_services[properties][amount] => default mapping", LogType.Log_Info)
                        FN_additional_services_properties_amount = "additional_services[properties][amount]"
                    End Try

                    'additional_services[properties][currency] 
                    Try
                        Log("Mapping: additional_services[properties][currency]: " & dataRecord("additional_services[properties][currency]"), LogType.Log_Info)
                        FN_additional_services_properties_currency = dataRecord("additional_services[properties][currency]").ToString.Trim
                        If FN_additional_services_properties_currency = "" Then FN_additional_services_properties_currency = "additional_services[properties][currency]"
                    Catch ex As Exception
                        Log("Mapping: No additional_services[properties][currency] => default mapping", LogType.Log_Info)
                        FN_additional_services_properties_currency = "additional_services[properties][currency]"
                    End Try

                    'additional_services[properties][bank_account_holder] 
                    Try
                        Log("Mapping: additional_services[properties][bank_account_holder]: " & dataRecord("additional_services[properties][bank_account_holder]"), LogType.Log_Info)
                        ' The bank-detail keys (holder, name, account number, code) are each
                        ' mapped on their own, so a partial set in the file leaves the rest at
                        ' their defaults.
                        FN_additional_services_properties_bank_account_holder = dataRecord("additional_services[properties][bank_account_holder]").ToString.Trim
                        If FN_additional_services_properties_bank_account_holder = "" Then FN_additional_services_properties_bank_account_holder = "additional_services[properties][bank_account_holder]"
                    Catch ex As Exception
                        Log("Mapping: No additional_services[properties][bank_account_holder] => default mapping", LogType.Log_Info)
                        FN_additional_services_properties_bank_account_holder = "additional_services[properties][bank_account_holder]"
                    End Try

                    'additional_services[properties][bank_name] 
                    Try
                        Log("Mapping: additional_services[properties][bank_name]: " & dataRecord("additional_services[properties][bank_name]"), LogType.Log_Info)
                        FN_additional_services_properties_bank_name = dataRecord("additional_services[properties][bank_name]").ToString.Trim
                        If FN_additional_services_properties_bank_name = "" Then FN_additional_services_properties_bank_name = "additional_services[properties][bank_name]"
                    Catch ex As Exception
                        Log("Mapping: No additional_services[properties][bank_name] => default mapping", LogType.Log_Info)
                        FN_additional_services_properties_bank_name = "additional_services[properties][bank_name]"
                    End Try


                    'additional_services[properties][bank_account_number] 
                    Try
                        Log("Mapping: additional_services[properties][bank_account_number]: " & dataRecord("additional_services[properties][bank_account_number]"), LogType.Log_Info)
                        FN_additional_services_properties_bank_account_number = dataRecord("additional_services[properties][bank_account_number]").ToString.Trim
                        If FN_additional_services_properties_bank_account_number = "" Then FN_additional_services_properties_bank_account_number = "additional_services[properties][bank_account_number]"
                    Catch ex As Exception
                        Log("Mapping: No additional_services[properties][bank_account_number] => default mapping", LogType.Log_Info)
                        FN_additional_services_properties_bank_account_number = "additional_services[properties][bank_account_number]"
                    End Try

                    'additional_services[properties][bank_code]
                    Try
                        Log("Mapping: additional_services[properties][bank_code]: " & dataRecord("additional_services[properties][bank_code]"), LogType.Log_Info)
                        FN_additional_services_properties_bank_code = dataRecord("additional_services[properties][bank_code]").ToString.Trim
                        If FN_additional_services_properties_bank_code = "" Then FN_additional_services_properties_bank_code = "additional_services[properties][bank_code]"
                    Catch ex As Exception
                        Log("Mapping: No additional_services[properties][bank_code] => default mapping", LogType.Log_Info)
                        FN_additional_services_properties_bank_code = "additional_services[properties][bank_code]"
                    End Try

                    'additional_services[properties][email] 
                    Try
                        Log("Mapping: additional_services[properties][email]: " & dataRecord("additional_services[properties][email]"), LogType.Log_Info)
                        ' Example with the column absent from the header: the lookup throws, the
                        ' catch logs it and restores "additional_services[properties][email]".
                        FN_additional_services_properties_email = dataRecord("additional_services[properties][email]").ToString.Trim
                        If FN_additional_services_properties_email = "" Then FN_additional_services_properties_email = "additional_services[properties][email]"
                    Catch ex As Exception
                        Log("Mapping: No additional_services[properties][email] => default mapping", LogType.Log_Info)
                        FN_additional_services_properties_email = "additional_services[properties][email]"
                    End Try

                    'additional_services[properties][language] 
                    Try
                        Log("Mapping: additional_services[properties][language]: " & dataRecord("additional_services[properties][language]"), LogType.Log_Info)
                        ' Language is the last additional-service key; the two remaining blocks
                        ' handle apikey and trackingnumber.
                        FN_additional_services_properties_language = dataRecord("additional_services[properties][language]").ToString.Trim
                        If FN_additional_services_properties_language = "" Then FN_additional_services_properties_language = "additional_services[properties][language]"
                    Catch ex As Exception
                        Log("Mapping: No additional_services[properties][language] => default mapping", LogType.Log_Info)
                        FN_additional_services_properties_language = "additional_services[properties][language]"
                    End Try

                    'apikey
                    Try
                        Log("Mapping: apikey: " & dataRecord("apikey"), LogType.Log_Info)
                        ' The stored value is the name of the column to read the key from, taken
                        ' from the mapping row like every other field.
                        FN_apikey = dataRecord("apikey").ToString.Trim
                        If FN_apikey = "" Then FN_apikey = "apikey"
                    Catch ex As Exception
                        Log("Mapping: No apikey => default mapping", LogType.Log_Info)
                        FN_apikey = "apikey"
                    End Try

                    'trackingnumber
                    Try
                        Log("Mapping: trackingnumber: " & dataRecord("trackingnumber"), LogType.Log_Info)
                        ' The last mapping block; after it the stream is closed.
                        FN_trackingnumber = dataRecord("trackingnumber").ToString.Trim
                        If FN_trackingnumber = "" Then FN_trackingnumber = "trackingnumber"
                    Catch ex As Exception
                        Log("Mapping: No trackingnumber => default mapping", LogType.Log_Info)
                        FN_trackingnumber = "trackingnumber"
                    End Try

                Catch ex As Exception
                    ' Reached only when reading or logging the header or the first data row
                    ' throws. No per-field block has run then, so every property keeps the value
                    ' it had before the call.
                    Log("Fehler ReadMappingFromFile.myCSV.HasMoreRecords: " & ex.Message, LogType.Log_Error)
                End Try

                ' Placed after the inner catch, so the file is closed both when the blocks ran and
                ' when the inner catch handled a read error.
                FStream.Close()
            End If

        Catch ex As Exception
            ' Catches failures outside the inner blocks, such as a Nothing path, a missing or
            ' locked file, or an error building the reader. These are logged and not rethrown, so
            ' the caller cannot tell from the call itself whether the mapping was applied.
            Log("Fehler ReadMappingFromFile: " & ex.Message, LogType.Log_Error)
        End Try

    End Sub

End Class
