Imports CSV2Shipcloud

''' <summary>
''' Labels, printing, cancelling and pickups against the shipping API stand-in. The licence refusal
''' disables the label button, so label creation starts behind it, at the button's handler.
''' </summary>
Public Class ShippingApiTests

    ''' <summary>
    ''' Selects the given rows and calls the label button's private click handler.
    ''' </summary>
    Private Shared Sub CreateLabels(form As frmCSV2Shipcloud, ParamArray rows As DataSetShippings.ShippingsRow())
        SelectRows(form, rows)
        CallPrivate(form, "cmdCreateLabel_Click", form, EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub ApiCheckListsTheCarriers()
        ResetEnvironment()
        Dim form = OpenMainForm()
        Try
            form.tabTabmain.SelectedTab = form.tabKonfiguration
            form.cmdCheckApi.PerformClick()
            ' Each carrier item holds its code and display name in the first two columns, joined
            ' here as code=name.
            Dim names = form.lstCarrier.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "=" & i.SubItems(1).Text).ToList()
            Assert.Contains("dhl=DHL", names)
            Assert.Contains("hermes=Hermes", names)
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ApiCheckWithARefusedKeyShowsTheError()
        ResetEnvironment()
        Settings.APIKey = "NOT-A-KEY-123"
        Using answers As New ModalAnswers()
            Dim form = OpenMainForm(answers)
            Try
                form.tabTabmain.SelectedTab = form.tabKonfiguration
                form.cmdCheckApi.PerformClick()
                ' A refused key leaves the carrier list empty and shows the API's own text after
                ' the German prefix.
                Assert.Empty(form.lstCarrier.Items)
                Assert.Contains(answers.Messages, Function(m) m.Text.StartsWith("Fehler bei der Prüfung:") AndAlso m.Text.Contains("Access denied"))
            Finally
                form.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub LabelForSelectedRowIsCreatedDownloadedWrittenOutAndPrinted()
        Dim root = ResetEnvironment()
        ' With AutoPrint on, label creation also sends the PDF to the print command recorded
        ' below.
        Settings.AutoPrint = True
        Dim form = OpenMainForm()
        Try
            Dim row = AddShipment(form, "Reference_Number=R-700", "Carrier=dpd")
            ' This row is never selected, so it must stay without a label.
            Dim untouched = AddShipment(form, "Reference_Number=R-701")
            CreateLabels(form, row)

            Assert.True(row.Label_Created)
            Assert.Equal("", row.ShipcloudError)
            Assert.Equal(14, row.Tracking_Number.Length)
            ' The price is written with a comma as decimal separator.
            Assert.Equal("4,5", row.Price)
            Assert.StartsWith(Path.Combine(root, "work"), row.Label_Path)
            ' The downloaded file starts with the PDF signature.
            Assert.StartsWith("%PDF", File.ReadAllText(row.Label_Path))
            Assert.False(untouched.Label_Created)

            ' The output file name carries the carrier, dpd here; it holds the header once and one
            ' line for the label.
            Dim output = File.ReadAllLines(Path.Combine(root, "out", "labels_dpd.csv"))
            Assert.Equal({"ref;tracking", "R-700;" & row.Tracking_Number}, output)
            Assert.Contains("SumatraPDF.exe " & row.Label_Path & " -print-to-default", File.ReadAllText(StandinRecord))

            ' The shipment ID is also in the saved shipments, found by the row's ID.
            Assert.Equal(row.Shipcloud_ID, SavedShipments().Rows.Find(row.ID)("Shipcloud_ID"))
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub OutputCsvGetsItsHeaderOnceWithPlaceholdersAndTheChosenEncoding()
        Dim root = ResetEnvironment()
        ' With carrier dhl the name becomes dhl_ followed by today's year, month and day, as the
        ' path below builds it.
        Settings.CSVOutFileFormat = "<CARRIER>_<YYYY><MM><DD>.csv"
        Settings.CSVOutFormat = "<REFERENCE_NUMBER>;<PRICE>;<LABEL_URL>"
        Settings.CSVOutEncoding = "ISO-8859-1"
        Dim form = OpenMainForm()
        Try
            Dim first = AddShipment(form, "Reference_Number=Ä-1")
            Dim second = AddShipment(form, "Reference_Number=Ä-2", "Package_Weight=7")
            ' Both rows go through one call into the same file, giving one header and two data
            ' lines, three in all.
            CreateLabels(form, first, second)

            Dim file = Path.Combine(root, "out", "dhl_" & Now.ToString("yyyyMMdd") & ".csv")
            Dim latin1 = Text.Encoding.GetEncoding("ISO-8859-1")
            Dim lines = IO.File.ReadAllLines(file, latin1)
            Assert.Equal("ref;tracking", lines(0))
            Assert.Equal(3, lines.Length)
            ' Weight 7 gives the price 7,9, the default row 4,5; the label URL is built on the
            ' configured API base.
            Assert.Matches("^Ä-1;4,5;https://localhost:8443/labels/\w+\.pdf$", lines.Single(Function(l) l.StartsWith("Ä-1")))
            Assert.Matches("^Ä-2;7,9;https://localhost:8443/labels/\w+\.pdf$", lines.Single(Function(l) l.StartsWith("Ä-2")))
            ' In ISO-8859-1 Ä is the single byte C4; C3, which leads the UTF-8 form of Ä, must not
            ' appear, so the file was not written as UTF-8.
            Assert.Contains(CByte(&HC4), IO.File.ReadAllBytes(file))
            Assert.DoesNotContain(CByte(&HC3), IO.File.ReadAllBytes(file))
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub PrintButtonUsesTheChosenPrintSetting()
        ResetEnvironment()
        Dim form = OpenMainForm()
        Try
            Dim row = AddShipment(form, "Reference_Number=R-710")
            CreateLabels(form, row)
            ' This row has no label; selecting it with the labelled one checks that it adds no
            ' print command.
            Dim noLabel = AddShipment(form, "Reference_Number=R-711")
            Settings.SelectedPrinter = "Lager 2"
            ' Per the expected lines, setting 1 opens the print dialog, 2 prints to
            ' SelectedPrinter and 3 runs PrintCustom with %LABELPDF% replaced by the label path.
            For Each setting In {1, 2, 3}
                Settings.PrintSetting = setting
                Settings.PrintCustom = "SumatraPDF.exe -custom %LABELPDF%"
                SelectRows(form, row, noLabel)
                form.cmdPrint.PerformClick()
            Next
            ' The test waits until at least three commands are recorded before comparing them.
            Pump(Function() File.ReadAllLines(StandinRecord).Length >= 3, 5000)
            ' -print-settings is followed by an empty value, hence the trailing space on the first
            ' two lines.
            Assert.Equal({"SumatraPDF.exe " & row.Label_Path & " -print-dialog -exit-when-done -print-settings ",
                          "SumatraPDF.exe " & row.Label_Path & " -print-to Lager 2 -exit-when-done -print-settings ",
                          "SumatraPDF.exe -custom " & row.Label_Path}, File.ReadAllLines(StandinRecord))
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub OwnScriptRunsAfterTheLabelWithItsPlaceholders()
        Dim root = ResetEnvironment()
        Dim script = Path.Combine(root, "own.sh")
        ' The script writes each argument followed by |, so own.txt shows how the parameter line
        ' was split into arguments.
        File.WriteAllText(script, "#!/bin/sh" & vbLf & "printf '%s|' ""$@"" > " & Path.Combine(root, "own.txt") & vbLf)
        ' The script needs the executable bit to be started directly.
        Shell("chmod +x " & script, AppWinStyle.Hide, True)
        Settings.UseOwnScript = True
        Settings.OwnScript = script
        Settings.OwnScriptParam = "%TRACKNR% %REFERENZ% %CARRIER% %LASTNAME% %COMPANY%"
        ' The synchronous mode with a 10000 timeout makes the label run wait for the script, so
        ' own.txt is there when CreateLabels returns.
        Settings.OwnScriptSync = 1
        Settings.OwnScriptTimeout = 10000
        Dim form = OpenMainForm()
        Try
            Dim row = AddShipment(form, "Reference_Number=R-720", "To_Company=Acme")
            CreateLabels(form, row)
            ' Arguments arrive in the parameter line's order: tracking number, reference, carrier,
            ' last name, company.
            Assert.Equal(row.Tracking_Number & "|R-720|dhl|Muster|Acme|", File.ReadAllText(Path.Combine(root, "own.txt")))
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CancelResetsTheRowAndDeletesTheLabel()
        ResetEnvironment()
        ' Every confirmation question is answered with Yes, so the cancel goes ahead.
        Using answers As New ModalAnswers(DialogResult.Yes)
            Dim form = OpenMainForm(answers)
            Try
                Dim row = AddShipment(form, "Reference_Number=R-730")
                CreateLabels(form, row)
                Dim labelFile = row.Label_Path
                Assert.True(File.Exists(labelFile))

                SelectRows(form, row)
                ' The cancel clears the row's shipment fields and deletes the label file.
                form.cmdCancelShippings.PerformClick()

                Assert.False(row.Label_Created)
                Assert.Equal("", row.Shipcloud_ID)
                Assert.Equal("", row.Label_Path)
                Assert.Equal("", row.Tracking_Number)
                Assert.Equal("", row.Label_Created_Date)
                Assert.False(File.Exists(labelFile))
            Finally
                form.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub CancellingAnUnknownShipmentKeepsTheRowAndShowsTheError()
        ResetEnvironment()
        Using answers As New ModalAnswers(DialogResult.Yes)
            Dim form = OpenMainForm(answers)
            Try
                ' The row is marked as labelled with an ID the API does not know.
                Dim row = AddShipment(form, "Shipcloud_ID=0000unknown", "Label_Created=True")
                SelectRows(form, row)
                form.cmdCancelShippings.PerformClick()
                ' A refused cancel keeps ID and labelled state and puts the API's message into the
                ' row's error.
                Assert.Equal("0000unknown", row.Shipcloud_ID)
                Assert.True(row.Label_Created)
                Assert.Contains("Shipment id not found.", row.ShipcloudError)
            Finally
                form.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub PickupIsBookedOnceForTheOpenShipmentsOfTheCarrier()
        ResetEnvironment()
        Using answers As New ModalAnswers()
            Dim form = OpenMainForm(answers)
            Try
                ' One hermes label gives the carrier an open shipment to pick up.
                CreateLabels(form, AddShipment(form, "Carrier=hermes"))
                ' The handler picks hermes and confirms; if the dialog is still open after OK,
                ' Cancel closes it so the modal call returns.
                answers.OnDialog(Of frmPickupRequest)(Sub(dialog)
                                                          dialog.lstCarrier.Text = "hermes"
                                                          dialog.OK_Button.PerformClick()
                                                          If dialog.Visible Then dialog.Cancel_Button.PerformClick()
                                                      End Sub)
                form.cmdPickupRequest.PerformClick()
                Assert.Contains(answers.Messages, Function(m) m.Caption = "Pickuprequest erstellt")

                ' A second booking finds no open hermes shipments, as the first booking took them.
                form.cmdPickupRequest.PerformClick()
                Assert.Contains(answers.Messages, Function(m) m.Caption = "Pickuprequest nicht erfolgreich" AndAlso m.Text.StartsWith("Es konnten keine offenen Sendungen"))
                ' The carrier picked last is remembered in the settings.
                Assert.Equal("hermes", Settings.LastPickupcarrier)

                ' A service that cannot be reached books nothing.
                Settings.APIBase = "localhost:1"
                ' With an unreachable base the booking fails with its own caption.
                form.cmdPickupRequest.PerformClick()
                Assert.Contains(answers.Messages, Function(m) m.Caption = "Fehler beim Pickuprequest")
            Finally
                form.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ApiErrorEndsInTheRowsError()
        ResetEnvironment()
        Dim form = OpenMainForm()
        Try
            ' The API refuses an unknown service, and its text ends up in the row.
            Dim row = AddShipment(form, "Service=express_by_donkey")
            CreateLabels(form, row)
            Assert.False(row.Label_Created)
            Assert.Contains("service 'express_by_donkey' is not offered by dhl", row.ShipcloudError)
            ' The row's error cell turns red; the grid row is found by its ID.
            Assert.Equal(Color.Red, form.grdLabels.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells("ID").Value) = row.ID).Cells("ShipcloudError").Style.BackColor)

            ' A service that cannot be reached after the dialog's "Label direkt erstellen" (which
            ' skips the button's API check) creates nothing either.
            Settings.APIBase = "localhost:1"
            Dim unreached = AddShipment(form)
            ' CreateShippingFromRow is called directly, skipping the click handler's checks.
            CallPrivate(form, "CreateShippingFromRow", unreached)
            Assert.False(unreached.Label_Created)
            Assert.NotEqual("", unreached.ShipcloudError)
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub RowsThatCannotBeSentAreNotSent()
        ResetEnvironment()
        ' With trimming off, over-long values cannot be cut to fit.
        Settings.TrimValues = False
        Dim form = OpenMainForm()
        Try
            Dim noCity = AddShipment(form, "To_City=")
            Dim zeroWeight = AddShipment(form, "Package_Weight=0")
            Dim longName = AddShipment(form, "To_First_Name=Maximilian-Alexander", "To_Last_Name=Mustermann")
            Dim longCompany = AddShipment(form, "To_Company=Allgemeine Versandgesellschaft mbH")
            ' None of the four rows reaches the API, so none gets an ID; the empty-city and
            ' long-company rows also keep an empty error.
            CreateLabels(form, noCity, zeroWeight, longName, longCompany)
            For Each row In {noCity, zeroWeight, longName, longCompany}
                Assert.False(row.Label_Created)
                Assert.Equal("", row.Shipcloud_ID)
            Next
            Assert.Equal("", noCity.ShipcloudError)
            Assert.Equal("", longCompany.ShipcloudError)

            ' With trimming on, the long company is cut and sent, while first plus last name is
            ' still reported as too long.
            Settings.TrimValues = True
            CreateLabels(form, longName, longCompany)
            Assert.StartsWith("Vorname + Nachname zu lang", longName.ShipcloudError)
            Assert.True(longCompany.Label_Created)
        Finally
            form.Close()
        End Try
    End Sub

End Class
