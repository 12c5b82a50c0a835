Imports CSV2Shipcloud

Public Class MainFormTests

    <Fact>
    Public Sub LoadShowsSavedShipmentsAndSettings()
        Dim root = ResetEnvironment()
        ' Two rows are written to the XML path the program loads from, before the form is opened.
        Dim saved As New DataSetShippings()
        ' The arguments follow the Shippings table's column order; the reference number is the
        ' value read back from the grid below.
        saved.Shippings.AddShippingsRow("dhl", "Acme", "Eva", "Muster", "", "Hauptstraße", "5", "Dresden", "01067", "", "DE", "20", "10", "30", "2", "R-100", "", "", "", "", "", "", False, "", "False", "", "standard", "", "", "", "EUR", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", Date.MinValue, Date.MinValue, False, "")
        saved.Shippings.AddShippingsRow("dpd", "", "Max", "Mustermann", "", "Marienplatz", "8", "München", "80331", "", "DE", "20", "10", "30", "3", "R-101", "", "", "", "", "", "", False, "", "False", "", "standard", "", "", "", "EUR", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", Date.MinValue, Date.MinValue, False, "")
        saved.WriteXml(GetShippingsXMLPath())
        ' An unusual interval shows that the text box was filled from the setting.
        Settings.ScanInterval = 4321

        Dim form = OpenMainForm()
        Try
            ' References are read in grid row order, so the assertion also checks that loading
            ' keeps the file's order.
            Dim references = form.grdLabels.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Reference_Number").Value)).ToList()
            Assert.Equal({"R-100", "R-101"}, references)
            Assert.Equal("4321", form.txtScanInterval.Text)
            Assert.Equal(Settings.Eingabeverzeichnis, form.txtInput.Text)
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ConfigurationControlsAreSavedAndRestoredAtTheNextStart()
        Dim root = ResetEnvironment()
        Dim form = OpenMainForm()
        Try
            ' Leave after an assignment acts like the user moving focus away after typing, for the
            ' fields whose value the form takes over on that event.
            form.txtInput.Text = Path.Combine(root, "work")
            form.txtOutput.Text = Path.Combine(root, "in")
            form.txtScanInterval.Text = "2500" : Leave(form.txtScanInterval)
            form.chkAutodruck.Checked = True
            form.rdiDruckCustom.Checked = True
            ' %LABELPDF% is kept as typed; at print time it is replaced by the label path, as
            ' PrintButtonUsesTheChosenPrintSetting shows with its custom command.
            form.txtDruckCustom.Text = "lp %LABELPDF%" : Leave(form.txtDruckCustom)
            form.chkOwnScript.Checked = True
            form.txtOwnScriptProgram.Text = "/usr/local/bin/after.sh" : Leave(form.txtOwnScriptProgram)
            form.txtOwnScriptParam.Text = "%TRACKNR%" : Leave(form.txtOwnScriptParam)
            form.rdiOwnScriptSync.Checked = True
            form.txtTimeoutOwnScript.Text = "5000" : Leave(form.txtTimeoutOwnScript)
            form.chkOwnScriptBeforeImport.Checked = True
            form.txtOwnScriptBeforeImport.Text = "/usr/local/bin/before.sh" : Leave(form.txtOwnScriptBeforeImport)
            ' The input separator is not followed by Leave; it must be taken over on assignment or
            ' when the form closes.
            form.txtValueSeparatorCSVIn.Text = "|"
            form.cmboCSVImpKodierung.Text = "ISO-8859-1" : Leave(form.cmboCSVImpKodierung)
            form.cmboCSVOutKodierung.Text = "ASCII" : Leave(form.cmboCSVOutKodierung)
            form.txtCSVInHeader.Text = "carrier|to[last_name]" : Leave(form.txtCSVInHeader)
            form.txtCSVOutFilename.Text = "out_<YYYY>.csv" : Leave(form.txtCSVOutFilename)
            form.txtCSVOutFormat.Text = "<TRACKING_NUMBER>" : Leave(form.txtCSVOutFormat)
            form.txtCSVOutHeader.Text = "tracking" : Leave(form.txtCSVOutHeader)
            form.txtMailFilter.Text = "@shop.example"
            form.chkAutoAdressCheck.Checked = True
            form.txtGeocodingAPIKey.Text = "geo-key" : Leave(form.txtGeocodingAPIKey)
            form.chkScanmode.Checked = True
            form.chkAskAlways.Checked = True
            form.rdiLabelerstellungIgnore0.Checked = True
            ' The selected index, not the text, is compared after the restart.
            form.cmbMinQuality.SelectedIndex = 1
            form.chkUseDefaultFrom.Checked = True
            form.chkStreetNumberAuto.Checked = True
            form.txtStreetNumberRegexp.Text = "\d+$" : Leave(form.txtStreetNumberRegexp)
            form.chkPackstationAuto.Checked = True
            ' Unlike the options around it, trimming is switched off, so a restore that set every
            ' box to checked would be caught.
            form.chkTrimValues.Checked = False
            form.chkHoldOnError.Checked = True
            ' Column order in the grid is part of what has to survive a restart.
            form.grdLabels.Columns("Carrier").DisplayIndex = 10
        Finally
            form.Close()
        End Try
        ' Save and Reload between the two forms make the second form read the values back from
        ' stored settings instead of the ones left in memory.
        Settings.Save()
        Settings.Reload()

        form = OpenMainForm()
        Try
            ' Expected values and controls are listed in the same order, so a mismatch points at
            ' the position of the field.
            Assert.Equal({Path.Combine(root, "work"), Path.Combine(root, "in"), "2500", "lp %LABELPDF%", "/usr/local/bin/after.sh", "%TRACKNR%", "5000", "/usr/local/bin/before.sh", "|", "ISO-8859-1", "ASCII", "carrier|to[last_name]", "out_<YYYY>.csv", "<TRACKING_NUMBER>", "tracking", "@shop.example", "geo-key", "\d+$"},
                         {form.txtInput.Text, form.txtOutput.Text, form.txtScanInterval.Text, form.txtDruckCustom.Text, form.txtOwnScriptProgram.Text, form.txtOwnScriptParam.Text, form.txtTimeoutOwnScript.Text, form.txtOwnScriptBeforeImport.Text, form.txtValueSeparatorCSVIn.Text, form.cmboCSVImpKodierung.Text, form.cmboCSVOutKodierung.Text, form.txtCSVInHeader.Text, form.txtCSVOutFilename.Text, form.txtCSVOutFormat.Text, form.txtCSVOutHeader.Text, form.txtMailFilter.Text, form.txtGeocodingAPIKey.Text, form.txtStreetNumberRegexp.Text})
            ' Check boxes and radio buttons are grouped into three conjunctions; a failure only
            ' says which group lost a value.
            Assert.True(form.chkAutodruck.Checked AndAlso form.rdiDruckCustom.Checked AndAlso form.chkOwnScript.Checked AndAlso form.rdiOwnScriptSync.Checked AndAlso form.chkOwnScriptBeforeImport.Checked)
            Assert.True(form.chkAutoAdressCheck.Checked AndAlso form.chkScanmode.Checked AndAlso form.chkAskAlways.Checked AndAlso form.rdiLabelerstellungIgnore0.Checked)
            Assert.True(form.chkUseDefaultFrom.Checked AndAlso form.chkStreetNumberAuto.Checked AndAlso form.chkPackstationAuto.Checked AndAlso form.chkHoldOnError.Checked)
            Assert.False(form.chkTrimValues.Checked)
            Assert.Equal(1, form.cmbMinQuality.SelectedIndex)
            ' DisplayIndex 10 must come back, not the column's designer position.
            Assert.Equal(10, form.grdLabels.Columns("Carrier").DisplayIndex)
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ANewVersionTakesOverTheSavedSettings()
        ResetEnvironment()
        ' MustUpgrade together with an older SettingsVersion marks the saved settings as written
        ' by an earlier program version.
        Settings.FilterMail = "@old.example"
        Settings.MustUpgrade = True
        Settings.SettingsVersion = "0.9.0.0"
        Settings.Save()
        Dim form = OpenMainForm()
        Try
            Assert.False(Settings.MustUpgrade)
            Assert.Equal("2.5.0.0", Settings.SettingsVersion)
            Assert.Equal("@old.example", form.txtMailFilter.Text)
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub LogLinesGoToTheProtokollTabAndTheLogFile()
        ResetEnvironment()
        Dim form = OpenMainForm()
        Try
            ' A fresh GUID marker keeps the checks from matching any other line in the grid or the
            ' file.
            Dim marker = Guid.NewGuid.ToString("N")
            ' A warning goes to the Protokoll grid and the file; Log_ONLY_TO_FILE reaches only the
            ' file.
            Log("sichtbar " & marker, LogType.Log_Warning)
            Log("nur Datei " & marker, LogType.Log_ONLY_TO_FILE)
            ' Cells 1 and 2 of the log grid hold the type and the text, joined here as "Warning:
            ' text".
            Dim lines = form.lstBoxLog.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value) & ": " & CStr(r.Cells(2).Value)).ToList()
            Assert.Contains("Warning: sichtbar " & marker, lines)
            Assert.DoesNotContain(lines, Function(l) l.Contains("nur Datei " & marker))
            Dim logFile = ReadLogFile()
            ' The file uses the level words WARN and INFO instead of the grid's type names.
            Assert.Contains("WARN  sichtbar " & marker, logFile)
            Assert.Contains("INFO  nur Datei " & marker, logFile)
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TypedKeysAreAddedAndMadeActiveWithoutAliasShortOnesAreIgnored()
        ResetEnvironment()
        Dim form = OpenMainForm()
        Try
            ' A key typed with " -- Filiale" carries an alias; only the part before " -- " becomes
            ' the active key.
            form.txtAPIKey.Text = OtherApiKey & " -- Filiale"
            Leave(form.txtAPIKey)
            Assert.Equal(OtherApiKey, Settings.APIKey)
            ' "abc" is too short to count as a key, so the file below still has only two lines.
            form.txtAPIKey.Text = "abc"
            Leave(form.txtAPIKey)
            ' The original key stays first and the new entry is appended with its alias, one key
            ' per line.
            Assert.Equal({ApiKey, OtherApiKey & " -- Filiale"}, File.ReadAllLines(GetDataDir() & "apikeys.txt"))
            ' The combo's list has the same two entries as the file.
            Assert.Equal(2, form.txtAPIKey.Items.Count)
        Finally
            form.Close()
        End Try
        ' Setting the bare key and reopening shows that the combo displays the matching file line,
        ' alias included.
        Settings.APIKey = OtherApiKey
        form = OpenMainForm()
        Try
            Assert.Equal(OtherApiKey & " -- Filiale", form.txtAPIKey.Text)
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub KeyDialogListsAliasesSavesEditsAndPicksAKey()
        ResetEnvironment()
        ' One entry with the alias " -- Zentrale" and one without an alias.
        File.WriteAllLines(GetDataDir() & "apikeys.txt", {ApiKey & " -- Zentrale", OtherApiKey})
        Using answers As New ModalAnswers()
            Dim listed As New List(Of String)
            Dim headerClick As Exception = Nothing
            ' Inside the dialog the handler records the key|alias pairs, edits the second row's
            ' alias, double-clicks the header and then double-clicks the second row to pick it.
            answers.OnDialog(Of frmEditAPIKeys)(Sub(dialog)
                                                    For Each row As DataGridViewRow In dialog.grdAPIKeys.Rows
                                                        ' The grid's empty new-entry row at the end is
                                                        ' skipped.
                                                        If Not row.IsNewRow Then listed.Add(row.Cells(0).Value & "|" & row.Cells(1).Value)
                                                    Next
                                                    ' Column 1 is the alias column; row 1 is the second
                                                    ' key.
                                                    dialog.grdAPIKeys(1, 1).Value = "Filiale"
                                                    ' Row index -1 is the column header; the handler
                                                    ' must not throw for it, which Assert.Null checks.
                                                    headerClick = Record.Exception(Sub() CallPrivate(dialog, "grdAPIKeys_CellContentDoubleClick", dialog.grdAPIKeys, New DataGridViewCellEventArgs(0, -1)))
                                                    CallPrivate(dialog, "grdAPIKeys_CellContentDoubleClick", dialog.grdAPIKeys, New DataGridViewCellEventArgs(0, 1))
                                                End Sub)
            Dim form = OpenMainForm(answers)
            Try
                form.tabTabmain.SelectedTab = form.tabKonfiguration
                form.cmdEditAPIKeys.PerformClick()
                ' An entry without alias shows an empty alias column.
                Assert.Equal({ApiKey & "|Zentrale", OtherApiKey & "|"}, listed)
                Assert.Null(headerClick)
                Assert.Equal(OtherApiKey, Settings.APIKey)
                ' The edited alias is stored back in "key -- alias" form, next to the unchanged
                ' first line.
                Assert.Equal({ApiKey & " -- Zentrale", OtherApiKey & " -- Filiale"}, File.ReadAllLines(GetDataDir() & "apikeys.txt"))
                ' The main form's combo shows the picked key with its new alias.
                Assert.Equal(OtherApiKey & " -- Filiale", form.txtAPIKey.Text)
            Finally
                form.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub AShipmentsOwnKeyIsSentInsteadOfTheSetting()
        ResetEnvironment()
        Dim form = OpenMainForm()
        Try
            ' The row carries its own key through its APIKey column.
            Dim row = AddShipment(form, "APIKey=" & OtherApiKey)
            SelectRows(form, row)
            ' The private click handler is called directly rather than through the button.
            CallPrivate(form, "cmdCreateLabel_Click", form, EventArgs.Empty)
            Assert.True(row.Label_Created)
            ' ask queries the created shipment under a given key and returns the HTTP status; for
            ' an error status the response is taken from the WebException.
            Dim ask = Function(key As String) As Integer
                          Try
                              Using response = CType(ShipmentRequest(row.Shipcloud_ID, key).GetResponse(), Net.HttpWebResponse)
                                  Return response.StatusCode
                              End Using
                          Catch ex As Net.WebException
                              Return CType(ex.Response, Net.HttpWebResponse).StatusCode
                          End Try
                      End Function
            ' 200 under the row's key and 404 under the configured key show the shipment exists
            ' only for the row's key.
            Assert.Equal(200, ask(OtherApiKey))
            Assert.Equal(404, ask(ApiKey))
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub DeliveryReceiptListsTheSelectedShipmentsEncoded()
        Dim root = ResetEnvironment()
        ' The program reads the template from its base folder & name; this test host's base folder
        ' lacks the trailing separator the program's own has.
        Dim template = AppDomain.CurrentDomain.BaseDirectory & "Template_Einlieferbelege.html"
        ' When the base folder already ends with a separator both paths name the same file and
        ' nothing is copied.
        If Not File.Exists(template) Then File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Template_Einlieferbelege.html"), template)
        Using answers As New ModalAnswers()
            Dim form = OpenMainForm(answers)
            Try
                ' Without a selection the button only shows a hint and writes no receipt.
                form.cmdPrintEinlieferungliste.PerformClick()
                Assert.Contains(answers.Messages, Function(m) m.Text = "Bitte vorher gewünschte Einträge auswählen.")
                Assert.Empty(Directory.GetFiles(Path.Combine(root, "work")))

                ' The last name holds HTML special characters and umlauts to test escaping; the
                ' second row overrides carrier and weight; the third is never selected.
                Dim first = AddShipment(form, "Reference_Number=E-1", "To_Last_Name=<b>Müller & Söhne</b>", "Shipcloud_ID=abc1", "Tracking_Number=111")
                Dim second = AddShipment(form, "Reference_Number=E-2", "Carrier=ups", "Package_Weight=4.5")
                AddShipment(form, "Reference_Number=E-3")
                SelectRows(form, first, second)
                form.cmdPrintEinlieferungliste.PerformClick()

                ' Single fails if the click wrote no receipt or more than one.
                Dim receipt = Directory.GetFiles(Path.Combine(root, "work"), "Einlieferbeleg_*.html").Single()
                ' The receipt is read as UTF-16, which Encoding.Unicode means.
                Dim html = File.ReadAllText(receipt, Text.Encoding.Unicode)
                ' Splitting on "<tr class=" gives one part more than there are table rows, so two
                ' means exactly the two selected rows.
                Assert.Equal(2, html.Split({"<tr class="}, StringSplitOptions.None).Length - 1)
                ' Special characters become entities and non-ASCII letters numeric references, ü
                ' as &#252;; the cells hold ID, reference, name, carrier, tracking number, size
                ' (30 x 20 x 10 here) and weight.
                Assert.Contains("<td>abc1</td><td>E-1</td><td>&lt;b&gt;M&#252;ller &amp; S&#246;hne&lt;/b&gt;</td><td>dhl</td><td>111</td><td>30 x 20 x 10</td><td>2</td>", html)
                Assert.Contains("<td>E-2</td><td>Muster</td><td>ups</td>", html)
                Assert.DoesNotContain("E-3", html)
                ' The rows marker from the template must be replaced completely.
                Assert.DoesNotContain("<%ROWS%>", html)
                Pump(Function() File.Exists(StandinRecord), 5000)
                ' The recorded command opens the receipt; its path has a backslash before the file
                ' name, so the expected text swaps the separator after "work".
                Assert.Equal({"rundll32.exe url.dll,FileProtocolHandler " & receipt.Replace(Path.Combine(root, "work") & "/", Path.Combine(root, "work") & "\")}, File.ReadAllLines(StandinRecord))
            Finally
                form.Close()
            End Try
        End Using
    End Sub

End Class
