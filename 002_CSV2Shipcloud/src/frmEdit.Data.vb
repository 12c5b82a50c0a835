' Edits one shipment record held in a DataRow and writes the edits back into that same row. The
' constructor copies the row's columns into the controls, fills in sender defaults, the API key
' list and the pickup window, and the Load handler sets focus and fills the carrier list.
' CheckFields colours invalid controls red and enables or disables cmdSaveAndCreate. The OK path
' runs CheckFields, asks for confirmation when it fails, then calls StoreData and closes with
' DialogResult.OK. The shared state is the `data` field: the constructor sets it and StoreData
' writes into it, so the caller sees the edits in the row it passed in.
Imports System.IO

Partial Public Class frmEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies every control back into the row kept in `data`, the object given to the constructor,
    ''' so no new row is created. The outer Try logs and swallows any error, so a column that fails
    ''' to take its value leaves earlier columns already written and later ones untouched.
    ''' </summary>
    Public Sub StoreData()
        Try
            data("to_company") = txtTo_Company.Text
            data("to_first_name") = txtTo_First_name.Text
            data("to_last_name") = txtTo_Last_name.Text
            data("to_street") = txtTo_Street.Text
            data("to_street_no") = txtTo_Street_No.Text
            data("To_care_of") = txtTo_Care_of.Text
            data("to_zip_code") = txtTo_Zip.Text
            data("to_city") = txtTo_City.Text
            data("to_state") = txtTo_state.Text

            ' Country entries that contain " - " are reduced to their last two characters, so
            ' "Deutschland - DE" is stored as "DE". Any other text, such as a code typed by hand,
            ' is stored unchanged. The constructor matches entries by the stored code at their
            ' end, so the two sides agree.
            If txtTo_Country.Text.Contains(" - ") And txtTo_Country.Text.Trim.Length > 4 Then
                data("to_country") = txtTo_Country.Text.Trim.Substring(txtTo_Country.Text.Trim.Length - 2, 2)
            Else
                data("to_country") = txtTo_Country.Text
            End If

            data("Notification_Email") = txtEmail.Text
            data("Reference_Number") = txtReferenz.Text
            data("carrier") = lstCarrier.Text
            ' Commas become dots so a German decimal such as "1,5" is stored as "1.5". The same
            ' applies to the dimensions and the declared value below.
            data("package_weight") = txtGewicht.Text.Replace(",", ".")
            data("package_weight") = txtGewicht.Text.Replace(",", ".")
            data("package_length") = txtLaenge.Text.Replace(",", ".") 'cm
            data("Package_width") = txtBreite.Text.Replace(",", ".") 'cm
            data("package_height") = txtHoehe.Text.Replace(",", ".") 'cm

            data("description") = txtDescription.Text
            data("service") = lstService.Text

            data("from_company") = txtFromCompany.Text
            data("from_first_name") = txtFromFirstName.Text
            data("from_last_name") = txtFromLastName.Text
            data("from_street") = txtFromStreet.Text
            data("from_street_no") = txtFromStreetNo.Text
            data("from_care_of") = txtFromCareOf.Text
            data("from_zip_code") = txtFromZIP.Text
            data("from_city") = txtFromCity.Text
            data("from_state") = txtFromState.Text
            data("from_Phone") = txtFromPhone.Text

            If txtFromCountry.Text.Contains(" - ") And txtFromCountry.Text.Trim.Length > 4 Then
                data("from_country") = txtFromCountry.Text.Trim.Substring(txtFromCountry.Text.Trim.Length - 2, 2)
            Else
                data("from_country") = txtFromCountry.Text
            End If
            data("Package_Declared_Value_Amount") = txtWert.Text.Replace(",", ".")
            data("Package_Declared_Value_Currency") = txtEinheit.Text

            data("To_Phone") = txtPhone.Text

            ' Cleared on every save, whatever the row held before.
            data("adress_quality") = ""

            data("additional_services_name") = lstAdditionalService.Text
            data("additional_services_properties_bank_code") = txtBankAccountCode.Text
            data("additional_services_properties_bank_account_number") = txtBankAccountNumber.Text
            data("additional_services_properties_bank_account_holder") = txtBankAccountOwner.Text
            data("additional_services_properties_bank_name") = txtBankName.Text
            data("additional_services_properties_amount") = txtNNBetrag.Text
            data("additional_services_properties_currency") = txtNNWaehrung.Text
            data("additional_services_properties_email") = txtNNEmail.Text
            data("additional_services_properties_language") = txtNNSprache.Text

            data("package_type") = lstType.Text

            ' Key entries are either plain lines from apikeys.txt or "key -- label" entries added
            ' by the constructor. " -- " is turned into "|" and only the part before it is kept.
            ' For example "abc123 -- Sendungsspezifischer API-Key" becomes "abc123", and an empty
            ' selection stores an empty string.
            Dim key As String
            key = txtCustomAPIKey.Text.Trim

            Try
                key = key.Replace(" -- ", "|")
                If key.Contains("|") Then
                    key = key.Split("|"c)(0).Trim
                Else
                    key = key.Trim
                End If

            Catch ex As Exception
                Log("Fehler SetAPIKey: " & ex.Message, LogType.Log_Error)
            End Try

            data("apikey") = key

            ' The pickup window is written only when the checkbox is ticked; otherwise both
            ' columns get DBNull, so the row carries no pickup times.
            If chkUsePickupDate.Checked = True Then
                data("pickup_earliest") = datetimeEarliest.Value
                data("pickup_latest") = datetimeLatest.Value
            Else
                data("pickup_earliest") = System.DBNull.Value
                data("pickup_latest") = System.DBNull.Value
            End If
        Catch ex As Exception
            Log("Error StoreData:" & ex.Message, LogType.Log_Error)
        End Try
    End Sub

    ''' <summary>
    ''' CheckFields also recolours the fields, so pressing OK refreshes the red markings. If
    ''' validation fails, the user can still choose to save. Once saving goes ahead, the dialog
    ''' closes with OK even if StoreData logged an error.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Log("OK_Button_Click", LogType.Log_Debug)
        Dim proceed = False
        If CheckFields() Then
            proceed = True
        Else
            If MsgBox("Pflichtfelder nicht korrekt befüllt. Soll dennoch gespeichert werden?", vbYesNo Or vbQuestion, "Daten unkorrigiert übernehmen?") = MsgBoxResult.Yes Then
                proceed = True
            Else
                proceed = False
            End If
        End If
        If proceed Then
            Try
                StoreData()
            Catch ex As Exception
                Log("Error OK_Button_Click:" & ex.Message, LogType.Log_Error)
            End Try

            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Keeps a reference to the row and fills the controls from it, converting column values to
    ''' String on assignment. The whole body sits inside one Try, so an exception is logged and
    ''' every control after the failing line keeps its designer value.
    ''' </summary>
    Public Sub New(data As DataRow)

        ' Dieser Aufruf ist erforderlich.
        Try
            InitializeComponent()

            ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
            Me.data = data
            txtTo_Company.Text = data("to_company")
            txtTo_First_name.Text = data("to_first_name")
            txtTo_Last_name.Text = data("to_last_name")
            txtTo_Street.Text = data("to_street")
            txtTo_Street_No.Text = data("to_street_no")
            txtTo_Care_of.Text = data("To_care_of")
            txtTo_Zip.Text = data("to_zip_code")
            txtTo_City.Text = data("to_city")
            txtTo_state.Text = data("to_state")

            ' Selects the combo entry whose upper-cased text ends with the stored country code.
            ' The loop does not exit on a match, so the last matching entry wins. An empty code
            ' skips matching entirely.
            For Each entry In txtTo_Country.Items
                If data("to_country").ToString.Trim.Length > 0 AndAlso entry.ToString.ToUpper.EndsWith(data("to_country").ToString.ToUpper) Then
                    txtTo_Country.Text = entry
                End If
            Next

            For Each entry In txtFromCountry.Items
                If data("from_country").ToString.Trim.Length > 0 AndAlso entry.ToString.ToUpper.EndsWith(data("from_country").ToString.ToUpper) Then
                    txtFromCountry.Text = entry
                End If
            Next

            txtPhone.Text = data("To_Phone")

            txtFromCompany.Text = data("from_company")
            txtFromFirstName.Text = data("from_first_name")
            txtFromLastName.Text = data("from_last_name")
            txtFromStreet.Text = data("from_street")
            txtFromStreetNo.Text = data("from_street_no")
            txtFromCareOf.Text = data("from_care_of")
            txtFromZIP.Text = data("from_zip_code")
            txtFromCity.Text = data("from_city")
            txtFromState.Text = data("from_state")
            txtFromPhone.Text = data("from_Phone")

            ' Sender defaults from the settings apply only when the setting is on and company,
            ' first name and last name are all blank after loading. They then overwrite every
            ' sender field, including the country.
            If My.Settings.DefaultFromUsed And txtFromCompany.Text.Trim = "" And txtFromFirstName.Text.Trim = "" And txtFromLastName.Text.Trim = "" Then
                txtFromCompany.Text = My.Settings.DefaultFromCompany
                txtFromFirstName.Text = My.Settings.DefaultFromFirstName
                txtFromLastName.Text = My.Settings.DefaultFromLastName
                txtFromStreet.Text = My.Settings.DefaultFromStreet
                txtFromStreetNo.Text = My.Settings.DefaultFromStreetNo
                txtFromCareOf.Text = My.Settings.DefaultFromCareOf
                txtFromZIP.Text = My.Settings.DefaultFromZIP
                txtFromCity.Text = My.Settings.DefaultFromCity
                txtFromState.Text = My.Settings.DefaultFromState
                txtFromPhone.Text = My.Settings.DefaultFromPhone
                txtFromCountry.Text = My.Settings.DefaultFromCountry
            End If

            txtEmail.Text = data("Notification_Email")
            txtReferenz.Text = data("Reference_Number")
            lstCarrier.Text = data("carrier")
            txtGewicht.Text = data("package_weight")
            txtLaenge.Text = data("package_length") 'cm
            txtBreite.Text = data("Package_width") 'cm
            txtHoehe.Text = data("package_height") 'cm

            txtDescription.Text = data("description")
            lstService.Text = data("service")

            txtWert.Text = data("Package_Declared_Value_Amount")
            txtEinheit.Text = data("Package_Declared_Value_Currency")

            lstAdditionalService.Text = data("additional_services_name")
            txtBankAccountCode.Text = data("additional_services_properties_bank_code")
            txtBankAccountNumber.Text = data("additional_services_properties_bank_account_number")
            txtBankAccountOwner.Text = data("additional_services_properties_bank_account_holder")
            txtBankName.Text = data("additional_services_properties_bank_name")
            txtNNBetrag.Text = data("additional_services_properties_amount")
            txtNNWaehrung.Text = data("additional_services_properties_currency")
            txtNNEmail.Text = data("additional_services_properties_email")
            txtNNSprache.Text = data("additional_services_properties_language")

            lstType.Text = data("package_type")

            ' Each line of apikeys.txt in the data directory becomes one item. If the file is
            ' missing, the items stay as they are; a read error is logged and loading continues.
            Log("RestoreAPIKeys", LogType.Log_Debug)
            Try
                If File.Exists(GetDataDir() & "apikeys.txt") Then
                    Dim Keys As String()
                    Keys = File.ReadAllLines(GetDataDir() & "apikeys.txt")
                    txtCustomAPIKey.Items.Clear()
                    txtCustomAPIKey.Items.AddRange(Keys)
                End If
            Catch ex As Exception
                Log("RestoreAPIKeys Error: " & ex.Message, LogType.Log_Error)
            End Try

            ' The blank item lets the user pick no custom key. A key stored on this row is added
            ' with a " -- " suffix, which StoreData strips again, so saving round-trips the bare
            ' key.
            txtCustomAPIKey.Items.Add("")
            If data("apikey").trim.length > 0 Then
                txtCustomAPIKey.Items.Add(data("apikey") & " -- Sendungsspezifischer API-Key")
                txtCustomAPIKey.Text = data("apikey") & " -- Sendungsspezifischer API-Key"
            Else
                txtCustomAPIKey.Text = ""
            End If

            ' The error group is shown only when the row carries earlier error text from the
            ' carrier service.
            If data("ShipcloudError").ToString.Length > 0 Then
                grpShipcloudError.Visible = True
                txtShipcloudError.Text = data("ShipcloudError").ToString
            Else
                grpShipcloudError.Visible = False

            End If

            ' The default window runs from 07:00 to 21:00 tomorrow. For example, a day after today
            ' gives an earliest time of 07:00 and a latest of 21:00 on that day.
            datetimeEarliest.Value = Today.AddDays(1).AddHours(7)
            datetimeLatest.Value = Today.AddDays(1).AddHours(21)

            ' Stored pickup times replace the defaults and tick the checkbox only when both are
            ' non-empty and neither text contains "0001". In every other case the defaults stay
            ' and the checkbox keeps its designer state.
            If data("pickup_earliest") IsNot Nothing And data("pickup_latest") IsNot Nothing _
                And data("pickup_earliest").ToString.Contains("0001") = False And data("pickup_latest").ToString.Contains("0001") = False _
                AndAlso data("pickup_earliest").ToString.Length > 0 And data("pickup_latest").ToString.Length > 0 Then
                datetimeEarliest.Value = CDate(data("pickup_earliest"))
                datetimeLatest.Value = CDate(data("pickup_latest"))
                chkUsePickupDate.Checked = True
            End If

        Catch ex As Exception
            Log("Error New:" & ex.Message, LogType.Log_Error)
        End Try

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Log("Cancel_Button_Click", LogType.Log_Debug)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Focus goes to the first empty field among weight, length, width and height. When all four
    ''' are filled, the AskForData setting decides: 2 focuses weight, any other value focuses the
    ''' recipient company.
    ''' </summary>
    Private Sub frmEdit_Load(_sender As Object, _e As EventArgs) Handles Me.Load
        Log("frmEdit_Load", LogType.Log_Debug)

        ' Bei vernünftigen Werten focus auf Empmängername legen
        If txtGewicht.Text.Trim = "" Then
            ActiveControl = txtGewicht
        ElseIf txtLaenge.Text.Trim = "" Then
            ActiveControl = txtLaenge
        ElseIf txtBreite.Text.Trim = "" Then
            ActiveControl = txtBreite
        ElseIf txtHoehe.Text.Trim = "" Then
            ActiveControl = txtHoehe
        Else
            If My.Settings.AskForData = 2 Then
                ActiveControl = txtGewicht
            Else
                ActiveControl = txtTo_Company

            End If
        End If

        ' Each carrier entry is read through its "name" key, and the names are appended to
        ' lstCarrier every time the form loads.
        For Each entry In myShipcloudCarrier.Carriers
            lstCarrier.Items.Add(entry("name"))
        Next
        ' Without a stored pickup window, the defaults of tomorrow 07:00 and 21:00 are set again
        ' here.
        If chkUsePickupDate.Checked = False Then
            datetimeEarliest.Value = Today.AddDays(1).AddHours(7)
            datetimeLatest.Value = Today.AddDays(1).AddHours(21)
        End If

        ' Scan mode overrides the focus chosen above and makes the scan button respond to Enter.
        If My.Settings.Scanmode Then
            ActiveControl = txtGewicht
            cmdScanbutton.Visible = True
            Me.AcceptButton = cmdScanbutton
        Else
            cmdScanbutton.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Runs every rule without returning early, so each call recolours all checked fields. A
    ''' failing rule paints its control red, a passing one resets it to Color.Empty, and allGreen
    ''' collects the result. The result also drives cmdSaveAndCreate.
    ''' </summary>
    Private Function CheckFields() As Boolean
        Dim allGreen = True

        ' Typing "AUTO" in any letter case presses the scale button in code before the weight is
        ' validated.
        If txtGewicht.Text.ToUpper = "AUTO" Then
            cmdScale.PerformClick()
        End If
        If lstCarrier.Text.Trim.Length = 0 Then
            lstCarrier.BackColor = Color.Red
            allGreen = False
        Else
            lstCarrier.BackColor = Color.Empty
        End If

        ' Company turns red when it is longer than 30 characters, or when both company and last
        ' name are empty. So at least one of the two identifies the recipient.
        If (txtTo_Company.Text.Length > 30) Or ((txtTo_Last_name.Text.Length = 0) And (txtTo_Company.Text.Length = 0)) Then
            txtTo_Company.BackColor = Color.Red
            allGreen = False
        Else
            txtTo_Company.BackColor = Color.Empty
        End If

        ' Limits first and last name together to 29 characters; for example, 15 plus 15 characters
        ' fails.
        If (txtTo_First_name.Text.Length + txtTo_Last_name.Text.Length > 29) Then
            txtTo_First_name.BackColor = Color.Red
            txtTo_Last_name.BackColor = Color.Red
            allGreen = False
        Else
            txtTo_First_name.BackColor = Color.Empty
            txtTo_Last_name.BackColor = Color.Empty
        End If
        If (txtTo_Last_name.Text.Length = 0) Then
            txtTo_Last_name.BackColor = Color.Red
            allGreen = False
        Else
            txtTo_Last_name.BackColor = Color.Empty
        End If

        If (txtTo_Street.Text.Length > 30) Or (txtTo_Street.Text.Length = 0) Then
            txtTo_Street.BackColor = Color.Red
            allGreen = False
        Else
            txtTo_Street.BackColor = Color.Empty
        End If

        ' The street number must have 1 to 5 characters, so "12a" passes and "123-125" fails.
        If txtTo_Street_No.Text.Length > 5 Or (txtTo_Street_No.Text.Length = 0) Then
            txtTo_Street_No.BackColor = Color.Red
            allGreen = False
        Else
            txtTo_Street_No.BackColor = Color.Empty
        End If

        If txtTo_Care_of.Text.Length > 30 Then
            txtTo_Care_of.BackColor = Color.Red
            allGreen = False
        Else
            txtTo_Care_of.BackColor = Color.Empty
        End If

        If (txtTo_City.Text.Length > 30) Or txtTo_City.Text.Length = 0 Then
            txtTo_City.BackColor = Color.Red
            allGreen = False
        Else
            txtTo_City.BackColor = Color.Empty
        End If

        If txtPhone.Text.Length > 20 Then
            txtPhone.BackColor = Color.Red
            allGreen = False
        Else
            txtPhone.BackColor = Color.Empty
        End If


        ' Only the length of the ZIP code is checked: 1 to 5 characters pass, and the characters
        ' themselves are not tested.
        If txtTo_Zip.Text.Length > 5 Or txtTo_Zip.Text.Length = 0 Then
            txtTo_Zip.BackColor = Color.Red
            allGreen = False
        Else
            txtTo_Zip.BackColor = Color.Empty
        End If


        Try
            Convert.ToDouble(txtGewicht.Text)
            txtGewicht.BackColor = Color.Empty
            If txtGewicht.Text.Length > 10 Then
                txtGewicht.BackColor = Color.Red
                allGreen = False
            Else
                txtGewicht.BackColor = Color.Empty
            End If

        Catch ex As Exception
            txtGewicht.BackColor = Color.Red
            allGreen = False
        End Try
        Try
            Convert.ToDouble(txtLaenge.Text)
            txtLaenge.BackColor = Color.Empty
            ' Unlike weight, the dimensions also reject zero, so "0" or "0,0" marks the field red.
            If txtLaenge.Text.Length > 10 Or CDbl(txtLaenge.Text) = 0 Then
                txtLaenge.BackColor = Color.Red
                allGreen = False
            Else
                txtLaenge.BackColor = Color.Empty
            End If

        Catch ex As Exception
            txtLaenge.BackColor = Color.Red
            allGreen = False
        End Try
        Try
            Convert.ToDouble(txtBreite.Text)
            txtBreite.BackColor = Color.Empty
            If txtBreite.Text.Length > 10 Or CDbl(txtBreite.Text) = 0 Then
                txtBreite.BackColor = Color.Red
                allGreen = False
            Else
                txtBreite.BackColor = Color.Empty
            End If

        Catch ex As Exception
            txtBreite.BackColor = Color.Red
            allGreen = False
        End Try
        Try
            Convert.ToDouble(txtHoehe.Text)
            txtHoehe.BackColor = Color.Empty
            If txtHoehe.Text.Length > 10 Or CDbl(txtHoehe.Text) = 0 Then
                txtHoehe.BackColor = Color.Red
                allGreen = False
            Else
                txtHoehe.BackColor = Color.Empty
            End If

        Catch ex As Exception
            txtHoehe.BackColor = Color.Red
            allGreen = False
        End Try

        ' The save-and-create button is enabled only while every rule passes.
        If allGreen Then
            cmdSaveAndCreate.Enabled = True
        Else
            cmdSaveAndCreate.Enabled = False
        End If

        Return allGreen
    End Function
    ''' <summary>
    ''' Revalidates the form when the recipient company changes.
    ''' </summary>
    Private Sub txtTo_Company_TextChanged(sender As Object, e As EventArgs)


        CheckFields()
    End Sub

    Private Sub txtTo_First_name_TextChanged(sender As Object, e As EventArgs)
        CheckFields()
    End Sub

    Private Sub txtTo_Last_name_TextChanged(sender As Object, e As EventArgs)
        CheckFields()
    End Sub

    ''' <summary>
    ''' Revalidates on every keystroke, so entering "AUTO" triggers the scale button at once through
    ''' CheckFields.
    ''' </summary>
    Private Sub txtGewicht_TextChanged(Sender As Object, _e As EventArgs) Handles txtGewicht.TextChanged
        Log("txtGewicht_TextChanged: " & txtGewicht.Text, LogType.Log_Debug)

        CheckFields()
    End Sub

End Class
