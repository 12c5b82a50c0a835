Imports CSV2Shipcloud

''' <summary>
''' The edit dialog: new shipment, editing rows, its field checks, the sender address book, the
''' address check against the geocoding stand-in and the scale button.
''' </summary>
Public Class EditDialogTests

    Private Shared Sub FillRecipient(dialog As frmEdit)
        dialog.lstCarrier.Text = "dhl"
        dialog.lstService.Text = "standard"
        dialog.txtTo_Last_name.Text = "Muster"
        dialog.txtTo_Street.Text = "Marienplatz"
        dialog.txtTo_Street_No.Text = "8"
        dialog.txtTo_Zip.Text = "80331"
        dialog.txtTo_City.Text = "München"
        dialog.txtTo_Country.Text = "Deutschland - DE"
        dialog.txtGewicht.Text = "2,5"
        dialog.txtLaenge.Text = "30"
        dialog.txtBreite.Text = "20"
        dialog.txtHoehe.Text = "10"
    End Sub

    ''' <summary>
    ''' The dialog on a new row of the form's table, shown without blocking.
    ''' </summary>
    Private Shared Function ShowDialogOn(form As frmCSV2Shipcloud, ParamArray fields As String()) As frmEdit
        ' AddShipment takes its fields as "Column=value" strings, and the dialog is bound to the
        ' new row it returns.
        Dim dialog As New frmEdit(AddShipment(form, fields))
        ' Show instead of ShowDialog keeps control in the test, so it can set fields and read
        ' colours and button states directly.
        dialog.Show()
        ' The condition is constant False, so only the 300 limit ends this wait, which gives the
        ' shown dialog time to finish loading before fields are set.
        Pump(Function() False, 300)
        Return dialog
    End Function

    ''' <summary>
    ''' Runs three dialog outcomes in order against one form: OK keeps an unlabelled row, Cancel
    ''' adds nothing, and Save-and-create adds a row with a label and its pickup window.
    ''' </summary>
    <Fact>
    Public Sub NewShipmentIsKeptOnOkDroppedOnCancelAndSentOnSaveAndCreate()
        ResetEnvironment()
        ' Each frmEdit that the New button opens modally is answered by the callback registered
        ' last through OnDialog, so no user is needed.
        Using answers As New ModalAnswers()
            Dim form = OpenMainForm(answers)
            Try
                ' Starts True so the assertion can only pass if the callback ran and saw the
                ' pickup box unchecked on a new shipment.
                Dim pickupOffered As Boolean = True
                answers.OnDialog(Of frmEdit)(Sub(dialog)
                                                 pickupOffered = dialog.chkUsePickupDate.Checked
                                                 FillRecipient(dialog)
                                                 dialog.txtReferenz.Text = "N-1"
                                                 dialog.OK_Button.PerformClick()
                                             End Sub)
                form.cmdNewShipping.PerformClick()
                Assert.False(pickupOffered)
                ' Column 2 of the log grid holds the message text; an entry starting "Error New"
                ' would mean the new shipment failed.
                Assert.DoesNotContain(form.lstBoxLog.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells(2).Value).StartsWith("Error New"))
                Dim kept = RowsOf(form).Single()
                ' Traces FillRecipient's inputs to the row: "Deutschland - DE" is stored as the
                ' code "DE", and "2,5" is stored as "2.5".
                Assert.Equal({"N-1", "DE", "2.5", "Marienplatz", "dhl"}, {kept.Reference_Number, kept.To_Country, kept.Package_Weight, kept.To_Street, kept.Carrier})
                ' OK only stores the row, so no label exists yet.
                Assert.False(kept.Label_Created)

                ' This callback replaces the OK one for the next opening of the dialog.
                answers.OnDialog(Of frmEdit)(Sub(dialog)
                                                 FillRecipient(dialog)
                                                 dialog.Cancel_Button.PerformClick()
                                             End Sub)
                form.cmdNewShipping.PerformClick()
                ' Still only the N-1 row, so the cancelled shipment was not kept.
                Assert.Single(RowsOf(form))

                answers.OnDialog(Of frmEdit)(Sub(dialog)
                                                 FillRecipient(dialog)
                                                 dialog.txtReferenz.Text = "N-2"
                                                 dialog.chkUsePickupDate.Checked = True
                                                 ' The pickup window runs from 08:00 to 16:00 on one
                                                 ' day, and it is set only after the pickup box is
                                                 ' checked.
                                                 dialog.datetimeEarliest.Value = New Date(2026, 12, 17, 8, 0, 0)
                                                 dialog.datetimeLatest.Value = New Date(2026, 12, 17, 16, 0, 0)
                                                 dialog.cmdSaveAndCreate.PerformClick()
                                             End Sub)
                form.cmdNewShipping.PerformClick()
                ' Selected by reference because the table now holds both N-1 and N-2.
                Dim sent = RowsOf(form).Single(Function(r) r.Reference_Number = "N-2")
                Assert.True(sent.Label_Created)
                Assert.True(File.Exists(sent.Label_Path))
                ' The shipment as the API stand-in keeps it carries the pickup window.
                Using reader As New StreamReader(ShipmentRequest(sent.Shipcloud_ID, ApiKey).GetResponse().GetResponseStream())
                    ' The earliest time may carry any suffix without a quote after its seconds,
                    ' such as a fraction or an offset; the latest time is only matched up to its
                    ' seconds.
                    Assert.Matches("""pickup_time"": \{""earliest"": ""2026-12-17T08:00:00[^""]*"", ""latest"": ""2026-12-17T16:00:00", reader.ReadToEnd())
                End Using
            Finally
                ' Closed in Finally so that a failed assertion does not leave the form open.
                form.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub DoubleClickEditsARowWithoutLabelAndScannedReferencesOpenTheirRows()
        ResetEnvironment()
        ' Scan mode is set before the form opens; the reference box and scan button below are
        ' exercised with it on.
        Settings.Scanmode = True
        Using answers As New ModalAnswers()
            Dim form = OpenMainForm(answers)
            Try
                Dim row = AddShipment(form, "Reference_Number=S-1")
                ' This row has a label path and Label_Created=True, so double-clicking it must not
                ' open the dialog.
                Dim labelled = AddShipment(form, "Reference_Number=S-2", "Label_Path=/tmp/none.pdf", "Label_Created=True")
                Dim opened As New List(Of String)
                answers.OnDialog(Of frmEdit)(Sub(dialog)
                                                 ' Records each reference that opens, and writes a
                                                 ' city with a counter suffix, so the first edit
                                                 ' stores "Ulm-1".
                                                 opened.Add(dialog.txtReferenz.Text)
                                                 dialog.txtTo_City.Text = "Ulm-" & opened.Count
                                                 dialog.OK_Button.PerformClick()
                                             End Sub)
                ' The grid index can differ from the table order, so the grid row is found by its
                ' ID cell matching the data row's ID.
                Dim indexOf = Function(r As DataSetShippings.ShippingsRow) form.grdLabels.Rows.Cast(Of DataGridViewRow).Single(Function(g) CInt(g.Cells("ID").Value) = r.ID).Index
                ' The private handler is invoked by name on column 0 of each row; only the
                ' unlabelled S-1 opens the dialog, so opened holds just "S-1".
                CallPrivate(form, "grdLabels_CellDoubleClick", form.grdLabels, New DataGridViewCellEventArgs(0, indexOf(row)))
                CallPrivate(form, "grdLabels_CellDoubleClick", form.grdLabels, New DataGridViewCellEventArgs(0, indexOf(labelled)))
                Assert.Equal({"S-1"}, opened)
                ' OK wrote the dialog's city back into the bound data row.
                Assert.Equal("Ulm-1", row.To_City)

                form.txtReferenznummer.Text = "S-1"
                ' Scanning S-1 opens its row again, so opened gains a second "S-1"; the info label
                ' names it, and the box is emptied for the next scan.
                form.cmdOpenRefScan.PerformClick()
                Assert.Equal({"S-1", "S-1"}, opened)
                Assert.Equal("Letzte Referenznummer: S-1", form.lblInfo.Text)
                Assert.Equal("", form.txtReferenznummer.Text)

                form.txtReferenznummer.Text = "S-9"
                form.cmdOpenRefScan.PerformClick()
                ' For an unknown reference only the info label changes.
                Assert.Equal("Referenznummer: S-9 nicht gefunden", form.lblInfo.Text)
            Finally
                form.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub FieldChecksColourTheFieldsAndGateSaveAndCreate()
        ResetEnvironment()
        Dim form = OpenMainForm()
        Try
            Dim dialog = ShowDialogOn(form)
            ' With just a carrier set, the empty new row already allows Save-and-create, so each
            ' following check alone is what turns the button off.
            dialog.lstCarrier.Text = "dhl"
            Assert.True(dialog.cmdSaveAndCreate.Enabled)

            ' A six-digit zip turns the field red and disables the button; the five-digit "12345"
            ' set next is accepted.
            dialog.txtTo_Zip.Text = "123456"
            Assert.Equal(Color.Red, dialog.txtTo_Zip.BackColor)
            Assert.False(dialog.cmdSaveAndCreate.Enabled)
            dialog.txtTo_Zip.Text = "12345"
            ' "Maximilian-Alexander" (20 characters) together with "Mustermann" colours the first
            ' name red; setting "Max" clears it.
            dialog.txtTo_First_name.Text = "Maximilian-Alexander"
            dialog.txtTo_Last_name.Text = "Mustermann"
            Assert.Equal(Color.Red, dialog.txtTo_First_name.BackColor)
            Assert.False(dialog.cmdSaveAndCreate.Enabled)
            dialog.txtTo_First_name.Text = "Max"
            ' A height of zero is rejected, and "12,5" with a decimal comma is accepted.
            dialog.txtHoehe.Text = "0"
            Assert.Equal(Color.Red, dialog.txtHoehe.BackColor)
            Assert.False(dialog.cmdSaveAndCreate.Enabled)
            dialog.txtHoehe.Text = "12,5"
            ' The first name is checked again after its reset to "Max", to show that the red goes
            ' away once the value is valid.
            Assert.NotEqual(Color.Red, dialog.txtTo_First_name.BackColor)
            ' All three fields are valid again, so the button is enabled once more.
            Assert.True(dialog.cmdSaveAndCreate.Enabled)
            dialog.Close()
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub OkStoresCountryCodeKeyAndPickupTimes()
        ResetEnvironment()
        Dim form = OpenMainForm()
        Try
            Dim row = AddShipment(form)
            ' The dialog is opened directly on a row here, not through the form's button.
            Dim dialog As New frmEdit(row)
            dialog.Show()
            dialog.txtTo_Country.Text = "Österreich - AT"
            ' The text after the key, " -- Filiale", is dropped; APIKey stores only the key
            ' itself.
            dialog.txtCustomAPIKey.Text = OtherApiKey & " -- Filiale"
            dialog.chkUsePickupDate.Checked = True
            dialog.datetimeEarliest.Value = New Date(2026, 12, 17, 8, 0, 0)
            dialog.datetimeLatest.Value = New Date(2026, 12, 17, 16, 0, 0)
            ' OK writes the country code, the key and both pickup times to the row, for example
            ' "Österreich - AT" as "AT".
            dialog.OK_Button.PerformClick()
            Assert.Equal({"AT", OtherApiKey}, {row.To_Country, row.APIKey})
            Assert.Equal({New Date(2026, 12, 17, 8, 0, 0), New Date(2026, 12, 17, 16, 0, 0)}, {row.pickup_earliest, row.pickup_latest})

            ' Reopening on the same row loads the checkbox and both times from pickup_earliest and
            ' pickup_latest, and it shows the stored "AT" as "Österreich - AT" again.
            dialog = New frmEdit(row)
            dialog.Show()
            Assert.True(dialog.chkUsePickupDate.Checked)
            Assert.Equal({New Date(2026, 12, 17, 8, 0, 0), New Date(2026, 12, 17, 16, 0, 0)}, {dialog.datetimeEarliest.Value, dialog.datetimeLatest.Value})
            Assert.Equal("Österreich - AT", dialog.txtTo_Country.Text)
            ' Unchecking the box and pressing OK sets pickup_earliest back to null.
            dialog.chkUsePickupDate.Checked = False
            dialog.OK_Button.PerformClick()
            Assert.True(row.IsNull("pickup_earliest"))
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SenderAddressBookSavesChoosesChangesDeletesAndSetsTheDefault()
        ResetEnvironment()
        Dim form = OpenMainForm()
        Try
            Dim dialog = ShowDialogOn(form)
            ' The sender fields are on the tabFrom page, so that page is selected first.
            dialog.TabControl1.SelectedTab = dialog.tabFrom
            dialog.txtFromCompany.Text = "Versand GmbH"
            dialog.txtFromLastName.Text = "Lager"
            dialog.txtFromStreet.Text = "Lagerweg"
            dialog.txtFromZIP.Text = "34117"
            dialog.txtFromCity.Text = "Kassel"
            ' Saving lists the address as company - last name - zip - city, followed by its ID
            ' marker, and writes the address XML file.
            dialog.cmdAdresseSpeichernFrom.PerformClick()
            Assert.Equal("Versand GmbH - Lager - 34117 - Kassel ||ID1||", dialog.cmbAdressenFrom.Text)
            Assert.True(File.Exists(GetAdressXMLPath()))

            ' Deleting one entry later leaves the file with no rows, so this second save changed
            ' the stored address to Kassel-Nord rather than adding a second one.
            dialog.txtFromCity.Text = "Kassel-Nord"
            dialog.cmdAdresseSpeichernFrom.PerformClick()
            ' The default sender settings take the current field values, including the changed
            ' city.
            dialog.cmdSetDefaultFrom.PerformClick()
            Assert.Equal({"Versand GmbH", "Kassel-Nord"}, {Settings.DefaultFromCompany, Settings.DefaultFromCity})
            dialog.Close()

            dialog = ShowDialogOn(form)
            dialog.TabControl1.SelectedTab = dialog.tabFrom
            ' The list holds two items while one address is stored; the stored address is at index
            ' 1.
            Assert.Equal(2, dialog.cmbAdressenFrom.Items.Count)
            ' Selecting it fills the sender fields from the stored address.
            dialog.cmbAdressenFrom.SelectedIndex = 1
            Assert.Equal({"Versand GmbH", "Lagerweg", "Kassel-Nord"}, {dialog.txtFromCompany.Text, dialog.txtFromStreet.Text, dialog.txtFromCity.Text})
            ' Deleting removes the list entry, empties the fields and rewrites the XML file.
            dialog.cmdAdresseLöschenFrom.PerformClick()
            Assert.Equal(1, dialog.cmbAdressenFrom.Items.Count)
            Assert.Equal("", dialog.txtFromCompany.Text)
            ' The file is read back from disk to prove that the deletion was saved and not only
            ' shown.
            Dim saved As New DataSetAdresses()
            saved.ReadXml(GetAdressXMLPath())
            Assert.Equal(0, saved.Adress.Rows.Count)
            dialog.Close()
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub AddressCheckRatesTheMatchesAndADoubleClickTakesASuggestion()
        ResetEnvironment()
        Dim form = OpenMainForm()
        Try
            Dim dialog = ShowDialogOn(form)
            ' Sets the recipient with the lower-case country "de", clicks the check and returns
            ' the quality text.
            Dim check = Function(street As String, no As String, zip As String, city As String) As String
                            dialog.txtTo_Street.Text = street
                            dialog.txtTo_Street_No.Text = no
                            dialog.txtTo_Zip.Text = zip
                            dialog.txtTo_City.Text = city
                            dialog.txtTo_Country.Text = "de"
                            dialog.cmdCheckAdress.PerformClick()
                            Return dialog.txtQuality.Text
                        End Function
            ' An unknown street, zip and city give no match at all.
            Assert.Equal("SCHLECHT - Keinerlei Entsprechung gefunden!", check("Nirgendweg", "1", "99999", "Nirgendheim"))
            ' A country name that is no mapped code follows the city after a comma.
            dialog.txtTo_Zip.Text = ""
            ' With the zip cleared, only the city and the unmapped country name are queried, and
            ' this gives only a very rough match.
            dialog.txtTo_City.Text = "Wien"
            dialog.txtTo_Country.Text = "Österreich"
            dialog.cmdCheckAdress.PerformClick()
            Assert.Equal("SCHLECHT - Sehr ungenaue Entsprechung gefunden!", dialog.txtQuality.Text)
            ' The same street and zip rate GUT with number 77, OK with 5 and SCHLECHT with an
            ' unknown street, so both the number and the street affect the rating.
            Assert.Equal("GUT - Genaue Entsprechung gefunden!", check("Unter den Linden", "77", "10117", "Berlin"))
            Assert.Equal("OK - Ungefähre Entsprechung gefunden!", check("Unter den Linden", "5", "10117", "Berlin"))
            Assert.Equal("SCHLECHT - Sehr ungenaue Entsprechung gefunden!", check("Gibtsnichtweg", "3", "10117", "Berlin"))
            ' With no zip or city, Bahnhofstraße gives more than three matches (SCHLECHT) and
            ' Hauptstraße gives several (OK); the grid then holds Hauptstraße's two suggestions.
            Assert.Equal("SCHLECHT - Mehr als drei Entsprechungen gefunden!", check("Bahnhofstraße", "1", "", ""))
            Assert.Equal("OK - Mehrere Entsprechungen gefunden!", check("Hauptstraße", "5", "", ""))
            Assert.Equal(2, dialog.grdAdressen.Rows.Count)

            ' Double-clicking suggestion row 1 copies it into the recipient fields, with the
            ' country as the code "DE".
            CallPrivate(dialog, "grdAdressen_CellDoubleClick", dialog.grdAdressen, New DataGridViewCellEventArgs(0, 1))
            Assert.Equal({"Hauptstraße", "5", "89073", "Ulm", "DE"}, {dialog.txtTo_Street.Text, dialog.txtTo_Street_No.Text, dialog.txtTo_Zip.Text, dialog.txtTo_City.Text, dialog.txtTo_Country.Text})
            dialog.Close()
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub AddressQualityColumnIsFilledWhenGeocodingIsOn()
        ResetEnvironment()
        ' With geocoding on, CheckTable fills Adress_Quality for each row of the table.
        Settings.UseGeocoding = True
        Dim form = OpenMainForm()
        Try
            ' The same street and zip as the next row: number 1 rates GUT and number 99 rates OK.
            Dim good = AddShipment(form, "To_Street=Jungfernstieg", "To_Street_no=1", "To_ZIP_Code=20354", "To_City=Hamburg")
            Dim near = AddShipment(form, "To_Street=Jungfernstieg", "To_Street_no=99", "To_ZIP_Code=20354", "To_City=Hamburg")
            Dim bad = AddShipment(form, "To_Street=Nirgendweg", "To_ZIP_Code=99999", "To_City=Nirgendheim")
            CallPrivate(form, "CheckTable")
            Assert.Equal({"GUT", "OK", "SCHLECHT"}, {good.Adress_Quality, near.Adress_Quality, bad.Adress_Quality})
            ' QualifyAdress is called directly with "DE"; the Multiple values correspond to the
            ' dialog's OK and SCHLECHT texts for these streets.
            Assert.Equal(AdressQuality.OKQualityMultiple, QualifyAdress("Hauptstraße", "5", "", "", "DE"))
            Assert.Equal(AdressQuality.BadQualityMultiple, QualifyAdress("Bahnhofstraße", "1", "", "", "DE"))
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ScaleButtonFillsTheWeightThroughGetScaleValueCmd()
        ResetEnvironment()
        ' The first 8 hex digits of a fresh GUID give each run its own temporary folder.
        Dim workdir = Path.Combine(Path.GetTempPath(), "csv2shipcloud-scale-" & Guid.NewGuid.ToString("N").Substring(0, 8))
        Directory.CreateDirectory(workdir)
        ' ln makes a symbolic link and Shell waits for it (True), so the script is in the folder
        ' under the expected name before the click.
        Shell("ln -s " & Path.Combine(RepositoryRoot, "stubs", "scale", "get_scale_value.cmd") & " " & Path.Combine(workdir, "get_scale_value.cmd"), AppWinStyle.Hide, True)
        Dim before = Environment.CurrentDirectory
        Dim form = OpenMainForm()
        Try
            ' The current directory is switched to the folder holding get_scale_value.cmd before
            ' the button is clicked.
            Environment.CurrentDirectory = workdir
            ' The weight is empty, so any value in the field must come from the scale button.
            Dim dialog = ShowDialogOn(form, "Package_Weight=")
            dialog.cmdScale.PerformClick()
            ' The weight read from the script is shown with a decimal point.
            Assert.Equal("1.25", dialog.txtGewicht.Text)
            dialog.Close()
        Finally
            ' The current directory is process-wide state, so it is restored in Finally.
            Environment.CurrentDirectory = before
            form.Close()
        End Try
    End Sub
End Class
