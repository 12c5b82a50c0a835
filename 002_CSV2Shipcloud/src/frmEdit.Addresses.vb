' Handles the address side of the shipment edit form: it geocodes the typed recipient address with
' the Google geocoding service, rates the first match in the quality box, lists every candidate in
' grdAdressen, and copies a double-clicked candidate back into the recipient fields. It also keeps
' a book of sender addresses in DataSetAdresses, loaded from and written back to the XML file at
' GetAdressXMLPath. Each combo entry ends in a " ||ID<n>||" marker, which GetIDFromAdressCombo
' parses and SelectFromAdressComboByID searches for. Most field and list change handlers rerun
' CheckFields, and cmdScale fills the weight from a script's console output.
Partial Public Class frmEdit
    Inherits System.Windows.Forms.Form

    Private Sub cmdCheckAdress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCheckAdress.Click

        Log("cmdCheckAdress_Click", LogType.Log_Debug)
        Try

            Dim Google_Api As String
            ' When no key is configured, a fixed text is registered instead, so the request still
            ' goes out.
            If My.Settings.GeocodingAPIKey = "" Then
                Google_Api = "YOUR_GOOGLE_API_KEY"
            Else
                Google_Api = My.Settings.GeocodingAPIKey
            End If
            ' Registers the key for every service of the library, so it must run before the
            ' GeocodingService call below.
            Google.Maps.GoogleSigned.AssignAllServices(New Google.Maps.GoogleSigned(Google_Api))
            Dim request As New Google.Maps.Geocoding.GeocodingRequest()
            Dim CountryAddon As String = ""
            ' Country text containing " - " is kept untrimmed; anything else is trimmed. Only the
            ' plain two-letter codes below are replaced; any other text follows a comma as it is.
            If txtTo_Country.Text.Contains(" - ") And txtTo_Country.Text.Trim.Length > 4 Then
                CountryAddon = txtTo_Country.Text
            Else
                CountryAddon = txtTo_Country.Text.Trim
            End If
            'KORREKTUR LAENDERSTRING!
            Select Case CountryAddon.ToLower
                Case "de"
                    CountryAddon = ", Deutschland"
                Case "at"
                    CountryAddon = ", Österreich"
                Case "ch"
                    CountryAddon = ", Schweiz"
                Case "fr"
                    CountryAddon = ", Frankreich"
                Case "pl"
                    CountryAddon = ", Polen"
                Case Else
                    CountryAddon = ", " & CountryAddon
            End Select
            ' Example: street "Hauptstr", number "5", zip "12345", city "X" and country "de" give
            ' "Hauptstr 5, 12345 X, Deutschland".
            request.Address = txtTo_Street.Text & " " & txtTo_Street_No.Text & ", " & txtTo_Zip.Text & " " & txtTo_City.Text & CountryAddon
            request.Sensor = False
            request.Region = "de"
            request.Language = "de"
            ' The grid is emptied before the request, so earlier candidates disappear even if the
            ' call below throws.
            grdAdressen.Rows.Clear()
            Dim result As Google.Maps.Geocoding.GeocodeResponse = (New Google.Maps.Geocoding.GeocodingService()).GetResponse(request)

            If result.Results.Count > 0 Then

                'Qualität bewerten!
                If result.Results.First.Geometry.LocationType = Google.Maps.Shared.LocationType.Approximate Then
                    'approximate - Sehr ungenaue Entsprechung gefunden!
                    txtQuality.BackColor = Color.Red
                    txtQuality.ForeColor = Color.White
                    txtQuality.Text = "SCHLECHT - Sehr ungenaue Entsprechung gefunden!"

                End If
                If result.Results.First.Geometry.LocationType = Google.Maps.Shared.LocationType.RangeInterpolated Then
                    'rangeinterpolated - Genaue Entsprechung gefunden!
                    txtQuality.BackColor = Color.Green
                    txtQuality.ForeColor = Color.White
                    txtQuality.Text = "GUT - Genaue Entsprechung gefunden!"

                End If

                If result.Results.First.Geometry.LocationType = Google.Maps.Shared.LocationType.Unknown Then
                    'unknown - Sehr ungenaue Entsprechung gefunden!
                    txtQuality.BackColor = Color.Red
                    txtQuality.ForeColor = Color.White
                    txtQuality.Text = "SCHLECHT - Sehr ungenaue Entsprechung gefunden!"
                End If

                If result.Results.First.Geometry.LocationType = Google.Maps.Shared.LocationType.GeometricCenter Then
                    'geometric center - Ungefähre Entsprechung gefunden!
                    txtQuality.BackColor = Color.Yellow
                    txtQuality.ForeColor = Color.Black
                    txtQuality.Text = "OK - Ungefähre Entsprechung gefunden!"
                End If

                ' A rooftop first result is green only when it is the sole result; the next check
                ' turns it yellow when the user must choose among several.
                If result.Results.First.Geometry.LocationType = Google.Maps.Shared.LocationType.Rooftop And result.Results.Count = 1 Then
                    'rooftop - Genaue Entsprechung gefunden!
                    txtQuality.BackColor = Color.Green
                    txtQuality.ForeColor = Color.White
                    txtQuality.Text = "GUT - Genaue Entsprechung gefunden!"
                End If

                If result.Results.First.Geometry.LocationType = Google.Maps.Shared.LocationType.Rooftop And result.Results.Count > 1 Then
                    'rooftop - Entsprechung gefunden, es gibt aber noch mehr, auswahl beim Benutzer!
                    txtQuality.BackColor = Color.Yellow
                    txtQuality.ForeColor = Color.Black
                    txtQuality.Text = "OK - Mehrere Entsprechungen gefunden!"
                End If

                If result.Results.Count > 3 Then
                    'mehr als drei Entsprechungen gefunden, auswahl beim Benutzer!
                    txtQuality.BackColor = Color.Red
                    txtQuality.ForeColor = Color.White
                    txtQuality.Text = "SCHLECHT - Mehr als drei Entsprechungen gefunden!"
                End If

                ' Each result becomes one grid row with the values in the order street, number,
                ' postal code, city and country. Any part the result lacks stays empty.
                For Each item In result.Results
                    Dim StreetName As String = ""
                    Dim StreeNo As String = ""
                    Dim City As String = ""
                    Dim Postal As String = ""
                    Dim Country As String = ""

                    For Each comp In item.AddressComponents

                        ' Only the first type of each component is compared, so a component whose
                        ' primary type is something else is skipped. If two components share a
                        ' type, the later one wins.
                        If comp.Types(0) = Google.Maps.Shared.AddressType.Route Then
                            StreetName = comp.LongName
                        End If

                        If comp.Types(0) = Google.Maps.Shared.AddressType.StreetNumber Then
                            StreeNo = comp.LongName
                        End If

                        If comp.Types(0) = Google.Maps.Shared.AddressType.PostalCode Then
                            Postal = comp.LongName
                        End If

                        If comp.Types(0) = Google.Maps.Shared.AddressType.Locality Then
                            City = comp.LongName
                        End If

                        If comp.Types(0) = Google.Maps.Shared.AddressType.Country Then
                            ' The short name is taken for the country (a code rather than a full
                            ' name). After it is copied back by double-click, the Select Case
                            ' above can map it again.
                            Country = comp.ShortName
                        End If
                    Next comp

                    grdAdressen.Rows.Add(New Object() {StreetName, StreeNo, Postal, City, Country})

                Next item
                ' Clears the selection so that no candidate appears chosen until the user
                ' double-clicks one.
                grdAdressen.ClearSelection()
            Else
                txtQuality.BackColor = Color.Red
                txtQuality.ForeColor = Color.White
                txtQuality.Text = "SCHLECHT - Keinerlei Entsprechung gefunden!"

            End If
        Catch ex As Exception
            Log("Adressprüfung fehlgeschlagen: " & ex.Message, LogType.Log_Error)
        End Try

    End Sub

    ''' <summary>
    ''' Fields are validated first, then saved senders are loaded if the XML file exists, and the
    ''' combo is filled from them. When a recipient street or zip is already present, the address is
    ''' checked right away.
    ''' </summary>
    Private Sub frmEdit_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        CheckFields()
        If System.IO.File.Exists(GetAdressXMLPath) Then Me.DataSetAdresses.ReadXml(GetAdressXMLPath)
        Call RefreshAdressenFrom()

        'Adresse formatieren!
        If txtTo_Street.Text.Length > 0 Or txtTo_Zip.Text.Length > 0 Then cmdCheckAdress.PerformClick()
    End Sub

    Private Sub grdAdressen_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdAdressen.CellDoubleClick
        ' A double-click on the column header reports row index -1 and is ignored.
        If e.RowIndex < 0 Then Exit Sub
        ' Only non-empty candidate values overwrite the recipient fields, so a part the geocoder
        ' left blank keeps what the user typed.
        If grdAdressen.Rows.Item(e.RowIndex).Cells.Item("Strasse").Value.ToString.Length > 0 Then txtTo_Street.Text = grdAdressen.Rows.Item(e.RowIndex).Cells.Item("Strasse").Value
        If grdAdressen.Rows.Item(e.RowIndex).Cells.Item("Nr").Value.ToString.Length > 0 Then txtTo_Street_No.Text = grdAdressen.Rows.Item(e.RowIndex).Cells.Item("Nr").Value
        If grdAdressen.Rows.Item(e.RowIndex).Cells.Item("PLZ").Value.ToString.Length > 0 Then txtTo_Zip.Text = grdAdressen.Rows.Item(e.RowIndex).Cells.Item("PLZ").Value
        If grdAdressen.Rows.Item(e.RowIndex).Cells.Item("Ort").Value.ToString.Length > 0 Then txtTo_City.Text = grdAdressen.Rows.Item(e.RowIndex).Cells.Item("Ort").Value
        If grdAdressen.Rows.Item(e.RowIndex).Cells.Item("Land").Value.ToString.Length > 0 Then txtTo_Country.Text = grdAdressen.Rows.Item(e.RowIndex).Cells.Item("Land").Value
    End Sub

    ''' <summary>
    ''' Runs get_scale_value.cmd without a shell or window and reads its whole standard output.
    ''' ReadToEnd blocks the form until the script closes its output.
    ''' </summary>
    Private Sub cmdScale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdScale.Click
        Dim myProcess As New Process
        Dim myProcessinfo As New ProcessStartInfo("get_scale_value.cmd", "")

        myProcessinfo.UseShellExecute = False
        myProcessinfo.CreateNoWindow = True
        myProcessinfo.RedirectStandardOutput = True
        myProcess.StartInfo = myProcessinfo
        myProcess.Start()

        Dim myString As String
        Using myStreamReader As System.IO.StreamReader = myProcess.StandardOutput
            myString = myStreamReader.ReadToEnd()
        End Using
        myProcess.Close()


        ' Only output of 1 to 9 characters is accepted before trimming. For example, "1.25" plus a
        ' line break (6 characters) becomes "1.25". Empty or longer output clears the weight
        ' field.
        If myString.Length > 0 And myString.Length < 10 Then
            txtGewicht.Text = myString.Trim
        Else
            txtGewicht.Text = ""
        End If

    End Sub

    Private Sub cmdScale_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdScale.MouseHover
        ToolTip1.Show("Wert von USB-Waage übernehmen", cmdScale)
    End Sub



    ''' <summary>
    ''' Each of these change handlers reruns CheckFields, so its validation follows every edit of a
    ''' recipient, sender or package field.
    ''' </summary>
    Private Sub txtTo_Company_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTo_Company.TextChanged
        CheckFields()
    End Sub

    Private Sub txtTo_First_name_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTo_First_name.TextChanged
        CheckFields()
    End Sub

    Private Sub txtTo_Last_name_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTo_Last_name.TextChanged
        CheckFields()
    End Sub

    Private Sub txtTo_Care_of_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTo_Care_of.TextChanged
        CheckFields()
    End Sub

    Private Sub txtTo_Street_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTo_Street.TextChanged
        CheckFields()
    End Sub

    Private Sub txtTo_Street_No_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTo_Street_No.TextChanged
        CheckFields()
    End Sub

    Private Sub txtTo_Zip_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTo_Zip.TextChanged
        CheckFields()
    End Sub

    Private Sub txtTo_state_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTo_state.TextChanged
        CheckFields()
    End Sub

    Private Sub txtPhone_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPhone.TextChanged
        CheckFields()
    End Sub

#Region "Adressverwaltung"

    ''' <summary>
    ''' Rebuilds the sender combo from the rows marked IsSender. A single blank entry comes first,
    ''' and it carries no "||" marker.
    ''' </summary>
    Private Sub RefreshAdressenFrom()
        Log("RefreshAdressenFrom ", LogType.Log_Debug)
        Try
            cmbAdressenFrom.Items.Clear()
            cmbAdressenFrom.Items.Add(" ")
            For Each row As DataSetAdresses.AdressRow In Me.DataSetAdresses.Tables(0).Rows
                If row.IsSender Then
                    Dim myAdress As String = ""
                    ' Example: company "C", last name "L", first name "F", zip "12345", city "X"
                    ' and ID 7 give "C - L, F - 12345 - X ||ID7||". The last name is always
                    ' appended, even when empty.
                    If Not row.Company = "" Then myAdress = row.Company
                    If myAdress.Length > 0 Then myAdress += " - "
                    myAdress = myAdress & row.LastName
                    If Not row.FirstName = "" Then myAdress = myAdress & ", " & row.FirstName
                    If Not row.ZIP = "" Then myAdress = myAdress & " - " & row.ZIP
                    If Not row.City = "" Then myAdress = myAdress & " - " & row.City
                    myAdress = myAdress & " ||ID" & row.ID & "||"
                    cmbAdressenFrom.Items.Add(myAdress)
                End If
            Next

        Catch ex As Exception
            Log("Error RefreshAdressenFrom:" & ex.Message, LogType.Log_Error)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the sender fields either as a new address book row or over the selected one, then
    ''' writes the whole data set to the XML file.
    ''' </summary>
    Private Sub cmdAdresseSpeichernFrom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdresseSpeichernFrom.Click

        Log("cmdAdresseSpeichernFrom_Click ", LogType.Log_Debug)
        Try
            'Neue Adresse
            If cmbAdressenFrom.Text.Trim = "" And (txtFromCompany.Text.Trim.Length > 0 Or txtFromLastName.Text.Trim.Length > 0) Then
                ' The first argument marks the row as a sender, so RefreshAdressenFrom lists it.
                ' New rows store trimmed values, while the update branch below stores the text as
                ' typed.
                Dim newAdress As DataSetAdresses.AdressRow = Me.DataSetAdresses.Adress.AddAdressRow(True, txtFromCompany.Text.Trim, _
                                                                                                    txtFromFirstName.Text.Trim, _
                                                                                                    txtFromLastName.Text.Trim, _
                                                                                                    txtFromCareOf.Text.Trim, _
                                                                                                    txtFromStreet.Text.Trim, _
                                                                                                    txtFromStreetNo.Text.Trim, _
                                                                                                    txtFromCity.Text.Trim, _
                                                                                                    txtFromZIP.Text.Trim, _
                                                                                                    txtFromState.Text.Trim, _
                                                                                                    txtFromCountry.Text.Trim, _
                                                                                                    txtFromPhone.Text.Trim)

                newAdress.AcceptChanges()
                Call RefreshAdressenFrom()
                ' Selecting the new entry fires SelectedIndexChanged, which reloads the text boxes
                ' from the row that was just stored.
                SelectFromAdressComboByID(newAdress.ID.ToString)
            Else
                'Bestehende Adresse speichern
                Dim myID As String = GetIDFromAdressCombo()
                For Each row As DataSetAdresses.AdressRow In Me.DataSetAdresses.Tables(0).Rows
                    If row.ID.ToString = myID Then
                        'Gefunden
                        row.Company = txtFromCompany.Text
                        row.LastName = txtFromLastName.Text
                        row.FirstName = txtFromFirstName.Text
                        row.CareOf = txtFromCareOf.Text
                        row.City = txtFromCity.Text
                        row.Country = txtFromCountry.Text
                        row.Phone = txtFromPhone.Text
                        row.State = txtFromState.Text
                        row.Street = txtFromStreet.Text
                        row.StreetNo = txtFromStreetNo.Text
                        row.ZIP = txtFromZIP.Text

                        row.AcceptChanges()
                        Call RefreshAdressenFrom()
                        SelectFromAdressComboByID(row.ID.ToString)
                    End If
                Next
            End If
            Me.DataSetAdresses.WriteXml(GetAdressXMLPath)
        Catch ex As Exception
            Log("Error cmdAdresseSpeichernFrom_Click:" & ex.Message, LogType.Log_Error)
        End Try


    End Sub

    ''' <summary>
    ''' Reads the ID from the marker of the selected entry. Splitting "C - L ||ID7||" on '|' gives
    ''' the parts "C - L ", "", "ID7", "", "", and the third part minus "ID" is "7". Entries without
    ''' a marker, such as the blank entry, give an empty string. Empty combo text gives Nothing. An
    ''' exception, such as when the combo has text but no selected item, is logged and gives an
    ''' empty string.
    ''' </summary>
    Private Function GetIDFromAdressCombo() As String
        Log("GetIDFromAdressCombo ", LogType.Log_Debug)
        Try
            If Not cmbAdressenFrom.Text = "" Then
                Dim myAdressItems As String() = cmbAdressenFrom.SelectedItem.ToString.Split("|"c)
                If myAdressItems.Count > 2 Then
                    Return myAdressItems(2).Replace("ID", "")
                Else
                    Return ""
                End If

            End If
        Catch ex As Exception
            Log("Error GetIDFromAdressCombo:" & ex.Message, LogType.Log_Error)
            Return ""
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' The search includes both bar pairs, so ID 1 does not match an entry ending in "||ID12||".
    ''' Setting SelectedIndex fires SelectedIndexChanged, which fills the sender fields. Errors are
    ''' ignored.
    ''' </summary>
    Private Sub SelectFromAdressComboByID(ByVal myID As String)
        Log("SelectFromAdressComboByID ", LogType.Log_Debug)
        Try
            For i As Integer = 0 To cmbAdressenFrom.Items.Count - 1
                If cmbAdressenFrom.Items(i).ToString.Contains(" ||ID" & myID & "||") Then
                    cmbAdressenFrom.SelectedIndex = i
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Finds the row by primary key. AcceptChanges commits the deletion so the row leaves the table
    ''' before the XML file is rewritten. If no row has that key, the failure is swallowed and the
    ''' file is not written.
    ''' </summary>
    Private Sub DeleteFromAdress(ByVal WhichID As String)
        Log("DeleteFromAdress: " & WhichID, LogType.Log_Debug)
        Try
            Me.DataSetAdresses.Adress.Rows.Find(WhichID).Delete()
            Me.DataSetAdresses.AcceptChanges()
            Me.DataSetAdresses.WriteXml(GetAdressXMLPath)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmbAdressenFrom_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAdressenFrom.SelectedIndexChanged

        Log("cmbAdressenFrom_SelectedIndexChanged ", LogType.Log_Debug)
        Try
            ' Entries with the "||" marker are saved senders and load their row. The blank entry
            ' clears every sender field instead.
            If cmbAdressenFrom.SelectedItem.ToString.Contains("||") Then
                Dim myID As String = GetIDFromAdressCombo()
                For Each row As DataSetAdresses.AdressRow In Me.DataSetAdresses.Tables(0).Rows
                    If row.ID.ToString = myID Then
                        'Gefunden
                        txtFromCompany.Text = row.Company
                        txtFromFirstName.Text = row.FirstName
                        txtFromLastName.Text = row.LastName
                        txtFromCity.Text = row.City
                        txtFromCountry.Text = row.Country
                        txtFromPhone.Text = row.Phone
                        txtFromState.Text = row.State
                        txtFromStreet.Text = row.Street
                        txtFromStreetNo.Text = row.StreetNo
                        txtFromZIP.Text = row.ZIP
                        txtFromCareOf.Text = row.CareOf

                    End If
                Next
            Else
                txtFromCompany.Text = ""
                txtFromFirstName.Text = ""
                txtFromLastName.Text = ""
                txtFromCity.Text = ""
                txtFromCountry.Text = ""
                txtFromPhone.Text = ""
                txtFromState.Text = ""
                txtFromStreet.Text = ""
                txtFromStreetNo.Text = ""
                txtFromZIP.Text = ""
                txtFromCareOf.Text = ""
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub cmdAdresseLöschenFrom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdresseLöschenFrom.Click

        Log("cmdAdresseLöschenFrom_Click ", LogType.Log_Debug)
        Try
            ' After deleting, the combo is rebuilt and its text cleared, and the sender fields are
            ' emptied so they no longer show the removed address.
            If Not cmbAdressenFrom.Text = "" Then
                Call DeleteFromAdress(GetIDFromAdressCombo())
                Call RefreshAdressenFrom()
                cmbAdressenFrom.Text = ""
                txtFromCompany.Text = ""
                txtFromFirstName.Text = ""
                txtFromLastName.Text = ""
                txtFromCity.Text = ""
                txtFromCountry.Text = ""
                txtFromPhone.Text = ""
                txtFromState.Text = ""
                txtFromStreet.Text = ""
                txtFromStreetNo.Text = ""
                txtFromZIP.Text = ""
                txtFromCareOf.Text = ""
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Copies the trimmed sender fields into the default-sender settings. The assignment happens in
    ''' memory, and this method does not call Save.
    ''' </summary>
    Private Sub cmdSetDefaultFrom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetDefaultFrom.Click
        Log("cmdSetDefaultFrom_Click ", LogType.Log_Debug)
        Try
            With My.Settings
                .DefaultFromCareOf = txtFromCareOf.Text.Trim
                .DefaultFromCity = txtFromCity.Text.Trim
                .DefaultFromCompany = txtFromCompany.Text.Trim
                .DefaultFromCountry = txtFromCountry.Text.Trim
                .DefaultFromFirstName = txtFromFirstName.Text.Trim
                .DefaultFromLastName = txtFromLastName.Text.Trim
                .DefaultFromPhone = txtFromPhone.Text.Trim
                .DefaultFromState = txtFromState.Text.Trim
                .DefaultFromStreet = txtFromStreet.Text.Trim
                .DefaultFromStreetNo = txtFromStreetNo.Text.Trim
                .DefaultFromZIP = txtFromZIP.Text.Trim
            End With

        Catch ex As Exception

        End Try
    End Sub


#End Region

    Private Sub txtFromCity_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFromCity.TextChanged
        CheckFields()
    End Sub

    Private Sub lstCarrier_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstCarrier.SelectedIndexChanged
        CheckFields()
    End Sub

    Private Sub lstService_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstService.SelectedIndexChanged
        CheckFields()
    End Sub

    Private Sub txtLaenge_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLaenge.TextChanged
        CheckFields()
    End Sub

    Private Sub txtBreite_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBreite.TextChanged
        CheckFields()
    End Sub

    Private Sub txtHoehe_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHoehe.TextChanged
        CheckFields()
    End Sub

    Private Sub txtTo_City_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTo_City.TextChanged
        CheckFields()
    End Sub


    ''' <summary>
    ''' The CreateNow flag is set before the OK button is clicked, so the OK handler can see it.
    ''' </summary>
    Private Sub cmdSaveAndCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveAndCreate.Click
        Try
            data("CreateNow") = True
            OK_Button.PerformClick()
        Catch ex As Exception
        End Try
    End Sub


    Private Sub txtFromCompany_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFromCompany.TextChanged

    End Sub

    ''' <summary>
    ''' Selecting the whole value on focus and on click lets a new entry replace the old one instead
    ''' of being appended to it. The same pattern is used for the dimension fields below.
    ''' </summary>
    Private Sub txtGewicht_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGewicht.GotFocus
        txtGewicht.SelectAll()
    End Sub

    Private Sub txtGewicht_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGewicht.Click
        txtGewicht.SelectAll()
    End Sub

    Private Sub txtBreite_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBreite.GotFocus
        txtBreite.SelectAll()
    End Sub

    Private Sub txtBreite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBreite.Click
        txtBreite.SelectAll()
    End Sub

    Private Sub txtLaenge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLaenge.Click
        txtLaenge.SelectAll()
    End Sub

    Private Sub txtLaenge_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLaenge.GotFocus
        txtLaenge.SelectAll()
    End Sub

    Private Sub txtHoehe_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHoehe.GotFocus
        txtHoehe.SelectAll()
    End Sub

    Private Sub txtHoehe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHoehe.Click
        txtHoehe.SelectAll()
    End Sub

    Private Sub frmEdit_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    End Sub

    ''' <summary>
    ''' When CheckFields reports the form as complete, it saves and creates at once. Otherwise a Tab
    ''' moves focus on to the next control.
    ''' </summary>
    Private Sub cmdScanbutton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdScanbutton.Click
        If CheckFields() Then
            cmdSaveAndCreate.PerformClick()
        Else
            SendKeys.Send("{TAB}")
        End If
    End Sub

End Class
