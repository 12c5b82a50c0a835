Imports System.Text
Imports System.Net
Imports RestSharp
Imports Newtonsoft.Json


Public Class Shipcloud_Shipping


    ''' <summary>
    ''' Only failure paths write this, and nothing clears it. After a success it can still hold the
    ''' message from an earlier failed call on the same instance.
    ''' </summary>
    Public Property ErrorString As String
    ''' <summary>
    ''' Trackingnummer
    ''' </summary>
    Public Property TrackingNumber As String
    ''' <summary>
    ''' URL des Labels
    ''' </summary>
    ''' <returns></returns>
    Public Property LabelURL As String

    ''' <summary>
    ''' Was steht im CSV in der Spalte SUCCESS? Y/N
    ''' </summary>
    ''' <returns></returns>
    Public Property Success As Boolean
    ''' <summary>
    ''' Kompletter Response der API
    ''' </summary>
    ''' <returns></returns>
    Public Property Shipcloud_Response As String
    ''' <summary>
    ''' Wurde ein Label angelegt? In CSV Spalte LABELCREATED Y/N
    ''' </summary>
    ''' <returns></returns>
    Public Property Label_Created As Boolean
    ''' <summary>
    ''' wurde eine Sendung angelegt? In CSV spalte SHIPMENTCREATED Y/N
    ''' </summary>
    ''' <returns></returns>
    Public Property Shipment_Created As Boolean
    ''' <summary>
    ''' API ID der Sendung
    ''' </summary>
    ''' <returns></returns>
    Public Property Shipcloud_ID As String
    ''' <summary>
    ''' Preis wie er in Shipcloud gespeichert ist
    ''' </summary>
    ''' <returns></returns>
    Public Property Price As String
    ''' <summary>
    ''' Tracking URL der Sendung
    ''' </summary>
    ''' <returns></returns>
    Public Property TrackingURL As String


    ''' <summary>
    ''' Every text field starts as "" so that Trim and Length calls in the checks and in CreateJSON
    ''' do not throw on fields an import never set. The currency defaults to EUR and the language to
    ''' DE. MinValue pickup times mean no pickup. An empty apikey means the key from the settings is
    ''' used.
    ''' </summary>
    Public Sub New()
        To_Company = ""
        To_First_Name = ""
        To_Last_Name = ""
        To_Street = ""
        To_Street_No = ""
        To_City = ""
        To_Zip_Code = ""
        To_Country = ""
        To_Care_of = ""
        To_State = ""
        To_Phone = ""
        Notification_Email = ""
        Service = ""
        Carrier = ""
        Reference_Number = ""
        Package_Length = ""
        Package_Width = ""
        Package_Height = ""
        Package_Weight = ""
        Description = ""


        'Validierung der Pflichtfelder
        To_Company_Valid = True
        To_First_Name_Valid = True
        To_Last_Name_Valid = True
        To_Street_Valid = True
        To_Street_No_Valid = True
        To_City_Valid = True
        To_Zip_Code_Valid = True
        To_Country_Valid = True
        To_Care_of_Valid = True
        To_State_Valid = True


        Package_Declared_Value_Amount = ""
        Package_Declared_Value_Currency = "EUR"

        Package_Type = ""

        additional_services_name = ""

        additional_services_properties_amount = ""
        additional_services_properties_currency = "EUR"
        additional_services_properties_bank_account_holder = ""
        additional_services_properties_bank_name = ""
        additional_services_properties_bank_account_number = ""
        additional_services_properties_bank_code = ""
        additional_services_properties_email = ""
        additional_services_properties_language = "DE"

        From_Company = ""
        From_First_Name = ""
        From_Last_Name = ""
        From_Street = ""
        From_Street_No = ""
        From_City = ""
        From_Zip_Code = ""
        From_Country = ""
        From_Care_of = ""
        From_State = ""
        From_Phone = ""


        'pickup
        pickup_earliest = DateTime.MinValue
        pickup_latest = DateTime.MinValue

        'api key
        apikey = ""


    End Sub


#Region "Properties"
    ''' <summary>
    ''' Empfängerfirma
    ''' </summary>
    ''' <returns></returns>
    Public Property To_Company As String
    ''' <summary>
    ''' Empfänger Vorname
    ''' </summary>
    ''' <returns></returns>
    Public Property To_First_Name As String
    ''' <summary>
    ''' Empfänger Nachname
    ''' </summary>
    ''' <returns></returns>
    Public Property To_Last_Name As String
    ''' <summary>
    ''' Empfänger Straße
    ''' </summary>
    ''' <returns></returns>
    Public Property To_Street As String
    ''' <summary>
    ''' Empfänger Hausnummer
    ''' </summary>
    ''' <returns></returns>
    Public Property To_Street_No As String
    ''' <summary>
    ''' Empfänger Stadt
    ''' </summary>
    ''' <returns></returns>
    Public Property To_City As String
    ''' <summary>
    ''' Empfänger POSTLEITZAHL
    ''' </summary>
    ''' <returns></returns>
    Public Property To_Zip_Code As String
    ''' <summary>
    ''' Empfänger Land
    ''' </summary>
    ''' <returns></returns>
    Public Property To_Country As String
    ''' <summary>
    ''' Empfänger CareOf
    ''' </summary>
    ''' <returns></returns>
    Public Property To_Care_of As String
    ''' <summary>
    ''' Empfänger STATE
    ''' </summary>
    ''' <returns></returns>
    Public Property To_State As String
    ''' <summary>
    ''' Empfänger Telefonnummer
    ''' </summary>
    ''' <returns></returns>
    Public Property To_Phone As String
    ''' <summary>
    ''' Email für Benachrichtigungen
    ''' </summary>
    ''' <returns></returns>
    Public Property Notification_Email As String

    ''' <summary>
    ''' Was steht im CSV in der Spalte SERVICE? zB. standard_paket
    ''' </summary>
    ''' <returns></returns>
    Public Property Service As String
    ''' <summary>
    ''' Was steht im CSV in der Spalte Carrier? zB. dhl
    ''' </summary>
    ''' <returns></returns>
    Public Property Carrier As String


    ''' <summary>
    ''' Referenznummer im Shipcloud-System
    ''' </summary>
    ''' <returns></returns>
    Public Property Reference_Number As String


    ''' <summary>
    ''' Paketlänge in cm
    ''' </summary>
    ''' <returns></returns>
    Public Property Package_Length As String

    ''' <summary>
    ''' Paketbreite in cm
    ''' </summary>
    ''' <returns></returns>
    Public Property Package_Width As String
    ''' <summary>
    ''' Paketdicke in cm
    ''' </summary>
    ''' <returns></returns>
    Public Property Package_Height As String
    ''' <summary>
    ''' Paketgewicht in kg
    ''' </summary>
    ''' <returns></returns>
    Public Property Package_Weight As String
    ''' <summary>
    ''' Optionale Beschreibung des Pakets
    ''' </summary>
    ''' <returns></returns>
    Public Property Description As String


    ''' <summary>
    ''' Valide? Wenns false ist wurde der Inhalt gekürzt oder gänzlich entfernt
    ''' </summary>
    ''' <returns></returns>
    Public Property To_Company_Valid As Boolean
    ''' <summary>
    ''' Valide? Wenns false ist wurde der Inhalt gekürzt oder gänzlich entfernt
    ''' </summary>
    ''' <returns></returns>
    Public Property To_First_Name_Valid As Boolean
    ''' <summary>
    ''' Valide? Wenns false ist wurde der Inhalt gekürzt oder gänzlich entfernt
    ''' </summary>
    ''' <returns></returns>
    Public Property To_Last_Name_Valid As Boolean
    ''' <summary>
    ''' Valide? Wenns false ist wurde der Inhalt gekürzt oder gänzlich entfernt
    ''' </summary>
    ''' <returns></returns>
    Public Property To_Street_Valid As Boolean
    ''' <summary>
    ''' Valide? Wenns false ist wurde der Inhalt gekürzt oder gänzlich entfernt
    ''' </summary>
    ''' <returns></returns>
    Public Property To_Street_No_Valid As Boolean
    ''' <summary>
    ''' Valide? Wenns false ist wurde der Inhalt gekürzt oder gänzlich entfernt
    ''' </summary>
    ''' <returns></returns>
    Public Property To_City_Valid As Boolean
    ''' <summary>
    ''' Valide? Wenns false ist wurde der Inhalt gekürzt oder gänzlich entfernt
    ''' </summary>
    ''' <returns></returns>
    Public Property To_Zip_Code_Valid As Boolean
    ''' <summary>
    ''' Valide? Wenns false ist wurde der Inhalt gekürzt oder gänzlich entfernt
    ''' </summary>
    ''' <returns></returns>
    Public Property To_Country_Valid As Boolean
    ''' <summary>
    ''' Valide? Wenns false ist wurde der Inhalt gekürzt oder gänzlich entfernt
    ''' </summary>
    ''' <returns></returns>
    Public Property To_Care_of_Valid As Boolean
    ''' <summary>
    ''' Valide? Wenns false ist wurde der Inhalt gekürzt oder gänzlich entfernt
    ''' </summary>
    ''' <returns></returns>
    Public Property To_State_Valid As Boolean


    ''' <summary>
    ''' Paket Wert 
    ''' </summary>
    ''' <returns></returns>
    Public Property Package_Declared_Value_Amount As String
    ''' <summary>
    ''' Währung des Paketwertes
    ''' </summary>
    ''' <returns></returns>
    Public Property Package_Declared_Value_Currency As String
    ''' <summary>
    ''' Paket Typ
    ''' </summary>
    ''' <returns></returns>
    Public Property Package_Type As String


    ''' <summary>
    ''' Zusatzdienstleistung
    ''' </summary>
    ''' <returns></returns>
    Public Property additional_services_name As String


    ''' <summary>
    ''' Nachnahmepreis in EURO
    ''' </summary>
    ''' <returns></returns>
    Public Property additional_services_properties_amount As String
    ''' <summary>
    ''' Währung des Preises
    ''' </summary>
    ''' <returns></returns>
    Public Property additional_services_properties_currency As String
    ''' <summary>
    ''' Konotoinhaber
    ''' </summary>
    ''' <returns></returns>
    Public Property additional_services_properties_bank_account_holder As String
    ''' <summary>
    ''' Bank
    ''' </summary>
    ''' <returns></returns>
    Public Property additional_services_properties_bank_name As String
    ''' <summary>
    ''' Konto Nummer
    ''' </summary>
    ''' <returns></returns>
    Public Property additional_services_properties_bank_account_number As String
    ''' <summary>
    ''' IBAN oder BIC
    ''' </summary>
    ''' <returns></returns>
    Public Property additional_services_properties_bank_code As String
    ''' <summary>
    ''' Email - leer bedeutet kein Email notwendig, Inhalt = Absender email
    ''' </summary>
    ''' <returns></returns>
    Public Property additional_services_properties_email As String
    ''' <summary>
    ''' DE/EN
    ''' </summary>
    ''' <returns></returns>
    Public Property additional_services_properties_language As String


    ''' <summary>
    ''' Absenderfirma
    ''' </summary>
    ''' <returns></returns>
    Public Property From_Company As String
    ''' <summary>
    ''' Absender vorname
    ''' </summary>
    ''' <returns></returns>
    Public Property From_First_Name As String
    ''' <summary>
    ''' Absender Nachname
    ''' </summary>
    ''' <returns></returns>
    Public Property From_Last_Name As String
    ''' <summary>
    ''' Absender Straße
    ''' </summary>
    ''' <returns></returns>
    Public Property From_Street As String
    ''' <summary>
    ''' Absender Hausnummer
    ''' </summary>
    ''' <returns></returns>
    Public Property From_Street_No As String
    ''' <summary>
    ''' Absender Stadt
    ''' </summary>
    ''' <returns></returns>
    Public Property From_City As String
    ''' <summary>
    ''' Absender POSTLEITZAHL
    ''' </summary>
    ''' <returns></returns>
    Public Property From_Zip_Code As String
    ''' <summary>
    ''' Absender Land
    ''' </summary>
    ''' <returns></returns>
    Public Property From_Country As String
    ''' <summary>
    ''' Absender CareOf
    ''' </summary>
    ''' <returns></returns>
    Public Property From_Care_of As String
    ''' <summary>
    ''' Absender STATE
    ''' </summary>
    ''' <returns></returns>
    Public Property From_State As String
    ''' <summary>
    ''' Absender Telefonnummer
    ''' </summary>
    ''' <returns></returns>
    Public Property From_Phone As String

    ''' <summary>
    ''' Absender pickup_earliest. Wenn diese gefüllt sind, dann wird eine Pickup Sendung angelegt.
    ''' </summary>
    ''' <returns></returns>
    Public Property pickup_earliest As DateTime
    ''' <summary>
    ''' Absender pickup_latest. Wenn diese gefüllt sind, dann wird eine Pickup Sendung angelegt.
    ''' </summary>
    ''' <returns></returns>
    Public Property pickup_latest As DateTime

    ''' <summary>
    ''' Optionaler API key, wenn nicht gefüllt wird dieser aus der INI genommen.
    ''' </summary>
    ''' <returns></returns>
    Public Property apikey As String


#End Region



    ''' <summary>
    ''' Decides whether a row has everything a shipment needs: carrier, recipient last name, street,
    ''' city, zip code, country, all three dimensions and a non-zero weight. Sender, service and
    ''' first name are not required. VB's Or does not short-circuit, so every operand is evaluated,
    ''' including CInt on the weight even when an earlier field is already empty. A field left as
    ''' Nothing, or a weight that is not numeric, throws and ends in the Catch below, which also
    ''' returns False.
    ''' </summary>
    Public Function CheckMandatoryFields() As Boolean
        Log("CheckMandatoryFields()", LogType.Log_Debug)
        Try
            ' CInt rounds to the nearest whole number, half to even. A weight of 0.4 or 0.5
            ' therefore becomes 0 and the row is rejected, while 0.6 becomes 1 and passes.
            If Carrier.Trim = "" Or
                To_Last_Name.Trim = "" Or
                To_Street.Trim = "" Or
                To_City.Trim = "" Or
                To_Zip_Code.Trim = "" Or
                To_Country.Trim = "" Or
                Package_Height.Trim = "" Or
                Package_Length.Trim = "" Or
                Package_Width.Trim = "" Or
                Package_Weight.Trim = "" Or
                CInt(Package_Weight) = 0 Then

                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Only flags and reports; nothing is shortened here. Only company, first name and last name
    ''' are checked. A length of exactly 30 already counts as too long. For each field over the
    ''' limit, its _Valid flag is set to False and the function returns False. CreateShipping does
    ''' not call this function or CheckMandatoryFields.
    ''' </summary>
    Public Function CheckFieldLenghts() As Boolean
        Log("CheckFieldLengths", LogType.Log_Debug)
        'Company
        Dim DataIsOK As Boolean = True

        If To_Company.Length >= 30 Then
            Log("Firma zu lang - IST:" & (To_Company.Length) & " SOLL <= 30", LogType.Log_Warning)
            To_Company_Valid = False
            DataIsOK = False
        End If


        If To_First_Name.Length >= 30 Then
            Log("Vorname zu lang - IST:" & (To_First_Name.Length) & " SOLL <= 30", LogType.Log_Warning)
            To_First_Name_Valid = False
            DataIsOK = False
        End If

        If To_Last_Name.Length >= 30 Then
            Log("Nachname zu lang - IST:" & (To_Last_Name.Length) & " SOLL <= 30", LogType.Log_Warning)
            To_Last_Name_Valid = False
            DataIsOK = False
        End If

        Return DataIsOK
    End Function

    ''' <summary>
    ''' Cuts fields to fixed maximum lengths. The limits are company, city and care_of 30; first and
    ''' last name 29; street 29; street number 5; description 49. The street is cut only from 30
    ''' characters up, so a 30-character street becomes 29. The description is cut only above 50, so
    ''' a 50-character description stays 50 and a 55-character one becomes 49. The _Valid flags are
    ''' not changed here.
    ''' </summary>
    Public Sub TrimAllFields()
        Log("TrimAllFields()", LogType.Log_Debug)
        Try

            Log("to[company]:" & To_Company, LogType.Log_Debug)
            If To_Company.Length >= 30 Then
                To_Company = To_Company.Substring(0, 30)
                Log("Firma gekürzt: " & To_Company, LogType.Log_Warning)
            End If

            Log("to[first_name]:" & To_First_Name, LogType.Log_Debug)
            If To_First_Name.Length >= 29 Then
                To_First_Name = To_First_Name.Substring(0, 29)
                Log("Vorname gekürzt: " & To_First_Name, LogType.Log_Warning)
            End If

            Log("to[last_name]:" & To_Last_Name, LogType.Log_Debug)
            If To_Last_Name.Length >= 29 Then
                To_Last_Name = To_Last_Name.Substring(0, 29)
                Log("Nachname gekürzt: " & To_Last_Name, LogType.Log_Warning)
            End If

            Log("to[street]:" & To_Street, LogType.Log_Debug)
            If To_Street.Length >= 30 Then
                To_Street = To_Street.Substring(0, 29)
                Log("Strasse gekürzt: " & To_Street, LogType.Log_Warning)
            End If

            Log("to[street_no]:" & To_Street_No, LogType.Log_Debug)
            If To_Street_No.Length > 5 Then
                To_Street_No = To_Street_No.Substring(0, 5)
                Log("Hausnr. gekürzt: " & To_Street_No, LogType.Log_Warning)
            End If

            Log("to[city]:" & To_City, LogType.Log_Debug)
            If To_City.Length >= 30 Then
                To_City = To_City.Substring(0, 30)
                Log("Stadt gekürzt: " & To_City, LogType.Log_Warning)
            End If

            Log("to[care_of]:" & To_Care_of, LogType.Log_Debug)
            If To_Care_of.Length >= 30 Then
                To_Care_of = To_Care_of.Substring(0, 30)
                Log("care_of gekürzt: " & To_Care_of, LogType.Log_Warning)
            End If

            Log("description:" & Description, LogType.Log_Debug)
            If Description.Length > 50 Then
                Description = Description.Substring(0, 49)
                Log("description gekürzt: " & Description, LogType.Log_Warning)
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Baut den Json String der weiter verarbeitet wird
    ''' </summary>
    ''' <returns></returns>
    Public Function CreateJSON(Optional CreateLabel As Boolean = True) As String
        ' Builds the JSON by hand. Only double quotes are stripped from text values. Backslashes
        ' and control characters pass through unescaped, so they reach the body as is.
        Log("CreateJSON()", LogType.Log_Debug)
        Dim _StringBuilder As New StringBuilder
        Try
            With _StringBuilder
                .AppendLine("{")
                .AppendLine("   " & """to""" & ": {")
                .AppendLine("       " & """company""" & ": " & """" & To_Company.Trim.Replace("""", "") & """" & ",")
                .AppendLine("       " & """first_name""" & ": " & """" & To_First_Name.Trim.Replace("""", "") & """" & ",")
                .AppendLine("       " & """last_name""" & ": " & """" & To_Last_Name.Trim.Replace("""", "") & """" & ",")
                .AppendLine("       " & """street""" & ": " & """" & To_Street.Trim.Replace("""", "") & """" & ",")
                .AppendLine("       " & """street_no""" & ": " & """" & To_Street_No.Trim.Replace("""", "") & """" & ",")
                .AppendLine("       " & """city""" & ": " & """" & To_City.Trim.Replace("""", "") & """" & ",")
                .AppendLine("       " & """zip_code""" & ": " & """" & To_Zip_Code.Trim.Replace("""", "") & """" & ",")
                If To_State.Trim.Length > 0 Then .AppendLine("       " & """state""" & ": " & """" & To_State.Trim.Replace("""", "") & """" & ",")
                If To_Care_of.Trim.Length > 0 Then .AppendLine("       " & """care_of""" & ": " & """" & To_Care_of.Trim.Replace("""", "") & """" & ",")
                If To_Phone.Trim.Length > 0 Then .AppendLine("       " & """phone""" & ": " & """" & To_Phone.Trim.Replace("""", "") & """" & ",")
                ' Country is written last with no trailing comma. This is why every optional line
                ' above it (state, care_of, phone) ends in a comma.
                .AppendLine("       " & """country""" & ": " & """" & To_Country.Trim.Replace("""", "") & """")
                .AppendLine("},")
                'Absender
                If From_Last_Name.Trim.Length > 0 And From_Street.Trim.Length > 0 And From_City.Trim.Length > 0 Then
                    .AppendLine("   " & """from""" & ": {")
                    .AppendLine("       " & """company""" & ": " & """" & From_Company.Trim.Replace("""", "") & """" & ",")
                    .AppendLine("       " & """first_name""" & ": " & """" & From_First_Name.Trim.Replace("""", "") & """" & ",")
                    .AppendLine("       " & """last_name""" & ": " & """" & From_Last_Name.Trim.Replace("""", "") & """" & ",")
                    .AppendLine("       " & """street""" & ": " & """" & From_Street.Trim.Replace("""", "") & """" & ",")
                    .AppendLine("       " & """street_no""" & ": " & """" & From_Street_No.Trim.Replace("""", "") & """" & ",")
                    .AppendLine("       " & """city""" & ": " & """" & From_City.Trim.Replace("""", "") & """" & ",")
                    .AppendLine("       " & """zip_code""" & ": " & """" & From_Zip_Code.Trim.Replace("""", "") & """" & ",")
                    If From_State.Trim.Length > 0 Then .AppendLine("       " & """state""" & ": " & """" & From_State.Trim.Replace("""", "") & """" & ",")
                    If From_Care_of.Trim.Length > 0 Then .AppendLine("       " & """care_of""" & ": " & """" & From_Care_of.Trim.Replace("""", "") & """" & ",")
                    If From_Phone.Trim.Length > 0 Then .AppendLine("       " & """phone""" & ": " & """" & From_Phone.Trim.Replace("""", "") & """" & ",")
                    .AppendLine("       " & """country""" & ": " & """" & From_Country.Trim.Replace("""", "") & """")
                    .AppendLine("},")
                End If

                'package
                .AppendLine("   " & """package""" & ": {")
                ' The description is written here inside the package and again at the top level
                ' further down. In both places it is not trimmed, only stripped of quotes.
                If Description.Trim.Length > 0 Then .AppendLine("   " & """description""" & ": " & """" & Description.Replace("""", "") & """" & ",")
                ' Dimensions and weight are written as bare JSON numbers, with a decimal comma
                ' turned into a dot, so "2,5" becomes 2.5. They must be non-empty numeric text, or
                ' the body is not valid JSON.
                .AppendLine("       " & """weight""" & ": " & Package_Weight.Replace(",", ".") & ",")
                .AppendLine("       " & """length""" & ": " & Package_Length.Replace(",", ".") & ",")
                .AppendLine("       " & """width""" & ": " & Package_Width.Replace(",", ".") & ",")
                .AppendLine("       " & """height""" & ": " & Package_Height.Replace(",", "."))
                If Package_Declared_Value_Amount.Trim.Length > 0 Then
                    ' Starts with a comma because the height line above has none. The amount is
                    ' inserted unchanged, without comma replacement, so it must already use a dot,
                    ' as in 12.50.
                    .AppendLine("        ," & """declared_value""" & ": {")
                    .AppendLine("           " & """amount""" & ": " & " " & Package_Declared_Value_Amount & ",")
                    .AppendLine("           " & """currency""" & ": " & " " & """" & Package_Declared_Value_Currency.Trim.Replace("""", "") & """")
                    .AppendLine("}")
                End If
                ' Same leading-comma pattern as declared_value, so it can follow either the height
                ' line or the declared_value block.
                If Package_Type.Trim.Length > 0 Then .AppendLine("       ," & """type""" & ": " & """" & Package_Type.Trim.Replace("""", "") & """")
                .AppendLine("},")
                'additional services
                If additional_services_name.Trim.Length > 0 Then
                    Log("additional_services! " & additional_services_name, LogType.Log_Debug)
                    .AppendLine("   " & """additional_services""" & ": [{")
                    .AppendLine("       " & """name""" & ": " & """" & additional_services_name.Trim.Replace("""", "") & """")
                    .AppendLine("       ," & """properties""" & ": {")
                    ' Cash-on-delivery data is sent only when an amount is given. Its amount is
                    ' inserted raw, as with the declared value.
                    If additional_services_properties_amount.Trim.Length > 0 Then
                        Log("Nachnahme! : " & additional_services_properties_amount, LogType.Log_Debug)
                        .AppendLine("       " & """amount""" & ": " & additional_services_properties_amount & ",")
                        .AppendLine("       " & """currency""" & ": " & """" & additional_services_properties_currency.Trim.Replace("""", "") & """" & ",")
                        .AppendLine("       " & """bank_account_holder""" & ": " & """" & additional_services_properties_bank_account_holder.Trim.Replace("""", "") & """" & ",")
                        .AppendLine("       " & """bank_name""" & ": " & """" & additional_services_properties_bank_name.Trim.Replace("""", "") & """" & ",")
                        .AppendLine("       " & """bank_account_number""" & ": " & """" & additional_services_properties_bank_account_number.Trim.Replace("""", "") & """" & ",")
                        .AppendLine("       " & """bank_code""" & ": " & """" & additional_services_properties_bank_code.Trim.Replace("""", "") & """")
                        ' Adds the separating comma to the end of the bank_code line, but only
                        ' when an email block follows.
                        If additional_services_properties_email.Trim.Length > 0 Then .Append(",")
                    End If
                    ' The email and language block can be sent without the amount block, for a
                    ' service that only needs a notification.
                    If additional_services_properties_email.Trim.Length > 0 Then
                        .AppendLine("       " & """email""" & ": " & """" & additional_services_properties_email.Trim.Replace("""", "") & """" & ",")
                        .AppendLine("       " & """language""" & ": " & """" & additional_services_properties_language.Trim.Replace("""", "") & """")
                    End If
                    .AppendLine("       }")
                    .AppendLine("}],")
                End If

                .AppendLine("   " & """carrier""" & ": " & """" & Carrier.Trim.Replace("""", "") & """" & ",")
                .AppendLine("   " & """service""" & ": " & """" & Service.Trim.Replace("""", "") & """" & ",")
                If Description.Trim.Length > 0 Then .AppendLine("   " & """description""" & ": " & """" & Description.Replace("""", "") & """" & ",")

                'pickup
                If pickup_earliest > Date.MinValue And pickup_latest > Date.MinValue Then
                    Log("Pickup Date übergeben ", LogType.Log_Debug)
                    .AppendLine("   " & """pickup""" & ": {")
                    .AppendLine("       " & """pickup_time""" & ": {")
                    ' The T in the format string is copied literally. zzz writes the local UTC
                    ' offset, for example +01:00.
                    .AppendLine("       " & """earliest""" & ": " & """" & pickup_earliest.ToString("yyyy-MM-ddTHH:mm:sszzz") & """" & ",")
                    .AppendLine("       " & """latest""" & ": " & """" & pickup_latest.ToString("yyyy-MM-ddTHH:mm:sszzz") & """")
                    .AppendLine("       }")
                    .AppendLine("   },")
                End If

                .AppendLine("   " & """reference_number""" & ": " & """" & Reference_Number.Trim.Replace("""", "") & """" & ",")
                .AppendLine("   " & """notification_email""" & ": " & """" & Notification_Email.Trim.Replace("""", "") & """" & ",")
                Try
                    ' Without CreateLabel, false is sent. Otherwise a setting of two or more
                    ' characters is inserted lowercased and unquoted, so it must read true or false.
                    ' An empty or one-character setting, or any error reading it, sends true.
                    If Not CreateLabel Then
                        .AppendLine("   " & """create_shipping_label""" & ": " & "false")
                    ElseIf My.Settings.create_shipping_label.Length > 1 Then
                        .AppendLine("   " & """create_shipping_label""" & ": " & My.Settings.create_shipping_label.ToLower)
                    Else
                        .AppendLine("   " & """create_shipping_label""" & ": " & "true")

                    End If
                Catch ex As Exception
                    .AppendLine("   " & """create_shipping_label""" & ": " & "true")
                End Try
                .AppendLine("}")
            End With
        Catch ex As Exception
            Log("CreateJSON Error: " & ex.Message, LogType.Log_Error)
            Log("JSON: " & _StringBuilder.ToString.Replace(vbCrLf, " "), LogType.Log_Error)
        End Try
        ' The whole body, including addresses and any bank fields, is written to the debug log.
        Log("JSON: " & _StringBuilder.ToString.Replace(vbCrLf, " "), LogType.Log_Debug)
        Return _StringBuilder.ToString

    End Function

    ''' <summary>
    ''' Versucht eine Shipping in shipcloud anzulegen
    ''' </summary>
    ''' <returns></returns>
    Public Function CreateShipping(CreateLabel As Boolean) As Boolean
        Log("CreateShipping()", LogType.Log_Debug)
        Try
            ' ServicePointManager.SecurityProtocol is process-wide, so this also sets TLS 1.2 for
            ' every later connection in the process.
            System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
            Dim BaseUri As New Uri("https://" & My.Settings.APIBase)
            Dim RestClient As New RestSharp.RestClient()
            RestClient.BaseUrl = BaseUri
            Dim _APIKey As String
            ' A blank or whitespace-only apikey falls back to the setting. Otherwise the value is
            ' used untrimmed.
            If Me.apikey.Trim.Length = 0 Then
                _APIKey = My.Settings.APIKey
                Log("APIKey from Settings", LogType.Log_Debug)
            Else
                _APIKey = Me.apikey
                Log("APIKey from Import", LogType.Log_Debug)
            End If
            ' The API key is sent as the Basic-auth user name with an empty password.
            RestClient.Authenticator = New Authenticators.HttpBasicAuthenticator(_APIKey, "")
            Dim RestRequest As New RestSharp.RestRequest(Method.POST)
            RestRequest.Parameters.Clear()
            RestRequest.Resource = "/v1/shipments"
            Dim _Shipcloud_Response As RestSharp.IRestResponse
            With RestRequest

                'Validierungen vor dem Request
                'Trimmer
                If My.Settings.TrimValues = True Then
                    TrimAllFields()
                End If

                'Check auf VorUndNachname > 29 Zeichen = Exception vorbeugen
                If To_First_Name.Length + To_Last_Name.Length > 29 Then
                    ErrorString = "Vorname + Nachname zu lang, dürfen maximal 29 Zeichen haben. Momentan " & To_First_Name.Length + To_Last_Name.Length & " Zeichen lang"
                    Return False
                End If

                Dim body As String = CreateJSON(CreateLabel)
                'AffiliateID
                .AddParameter("Affiliate-ID", "<AFFILIATE_ID>", RestSharp.ParameterType.HttpHeader)
                ' With ParameterType.RequestBody, RestSharp uses the parameter name as the content
                ' type of the body.
                .AddParameter("application/json", body, RestSharp.ParameterType.RequestBody)
            End With
            _Shipcloud_Response = RestClient.Execute(RestRequest)
            ' Stored before it is evaluated, so the raw response is available after success and
            ' after failure.
            Me.Shipcloud_Response = (_Shipcloud_Response.Content)
            ' A reply with "err" or "access denied", an HTTP error status or no reply at all (the
            ' network error's text is then the error) is a failure.
            If _Shipcloud_Response.Content.ToString.ToLower.Contains("err") Or _Shipcloud_Response.Content.ToString.ToLower.Contains("access denied") Or Not _Shipcloud_Response.IsSuccessful Then
                ErrorString = _Shipcloud_Response.Content & _Shipcloud_Response.ErrorMessage
                Me.Success = False
                Return False
            End If
            'Shipcloud ID
            Log("id:" & GetJsonValue(_Shipcloud_Response.Content, "id"), LogType.Log_Debug)
            Log("carrier_tracking_no:" & GetJsonValue(_Shipcloud_Response.Content, "carrier_tracking_no"), LogType.Log_Debug)
            Log("tracking_url:" & GetJsonValue(_Shipcloud_Response.Content, "tracking_url"), LogType.Log_Debug)
            Log("label_url:" & GetJsonValue(_Shipcloud_Response.Content, "label_url"), LogType.Log_Debug)
            Log("price:" & GetJsonValue(_Shipcloud_Response.Content, "price"), LogType.Log_Debug)

            Me.TrackingNumber = GetJsonValue(_Shipcloud_Response.Content, "carrier_tracking_no")
            Me.LabelURL = GetJsonValue(_Shipcloud_Response.Content, "label_url")
            Me.Shipcloud_ID = GetJsonValue(_Shipcloud_Response.Content, "id")
            Me.Price = GetJsonValue(_Shipcloud_Response.Content, "price")
            Me.TrackingURL = GetJsonValue(_Shipcloud_Response.Content, "tracking_url")

            'APIs der Paketdienste geben nicht immer eine Tracking-Package zurück. Für die Analyse trotzdem eine Sendungsnummer schreiben
            If Me.TrackingNumber = "" Then
                Me.TrackingNumber = Me.Shipcloud_ID
            End If

            Me.Success = True
            Return True
        Catch x As Exception
            Me.Success = False
            ' This also catches Nothing fields, because Trim and Length are called on them while
            ' the request is being built.
            ErrorString = x.Message.ToString
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Löschen einer Sendung per ID
    ''' </summary>
    ''' <param name="ShippingID">Shipping ID von Shipcloud</param>
    ''' <returns></returns>
    Public Function DeleteShipping(ShippingID As String) As Boolean
        Log("DeleteShipping(): " & ShippingID, LogType.Log_Debug)
        Try
            System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
            Dim BaseUri As New Uri("https://" & My.Settings.APIBase)
            Dim RestClient As New RestSharp.RestClient()
            RestClient.BaseUrl = BaseUri
            ' Always uses the API key from the settings. The per-instance apikey property is not
            ' used for deletes.
            RestClient.Authenticator = New Authenticators.HttpBasicAuthenticator(My.Settings.APIKey, "")
            Dim RestRequest As New RestSharp.RestRequest(Method.DELETE)
            With RestRequest
                .Parameters.Clear()
                .Resource = "/v1/shipments/" & ShippingID
            End With
            Dim _Shipcloud_Response As RestSharp.IRestResponse

            _Shipcloud_Response = RestClient.Execute(RestRequest)
            'HTTP Status (quick and dirtyvorprüfung, nur auf err zu prüfen reichte vorher aus)
            'Es gibt 2 Responses:
            'Ist die ID nicht valid (oder weg), wirds ein "error" im JSON
            '
            '{"errors":["Shipment id not found."]}
            'Wurde sie erfolgreich gelöscht, ist es ein leerer Response mit Status 204, kein Content
            If _Shipcloud_Response.Content.ToString.ToLower.Contains("err") Or _Shipcloud_Response.Content.ToString.ToLower.Contains("found") Or _Shipcloud_Response.Content.ToString.ToLower.Contains("access denied") Or _Shipcloud_Response.StatusCode <> Net.HttpStatusCode.NoContent Then
                'Wurde mit einem Error zurückgeantwortet?
                Log("Löschen fehlgeschlagen: " & CInt(_Shipcloud_Response.StatusCode), LogType.Log_Error)
                ErrorString = _Shipcloud_Response.Content
                Return False
            End If
            Return True
        Catch ex As Exception
            Log(ex.Message.ToString, LogType.Log_Error)
            Return False
        End Try
    End Function

End Class
