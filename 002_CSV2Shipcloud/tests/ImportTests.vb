Imports System.Text
Imports CSV2Shipcloud

''' <summary>
''' The scan worker's import of CSV files from the input folder. The licence refusal disables the
''' worker's start button, so each test starts the worker behind it (EnableTimer) and runs its
''' timer's tick.
''' </summary>
Public Class ImportTests
    ''' <summary>
    ''' The semicolon-separated header of the default input format; the data rows in these tests
    ''' list their 17 fields in this order.
    ''' </summary>
    Private Const Header As String = "carrier;service;to[company];to[first_name];to[last_name];to[care_of];to[street];to[street_no];to[city];to[zip_code];to[country];notification_email;reference_number;package[weight];package[length];package[width];package[height]"

    Private Shared Sub Drop(root As String, name As String, encoding As Encoding, ParamArray lines As String())
        ' Lines are joined with CRLF and a CRLF is added after the last one, written in the given
        ' encoding into the "in" folder under root.
        File.WriteAllText(Path.Combine(root, "in", name), String.Join(vbCrLf, lines) & vbCrLf, encoding)
    End Sub

    ''' <summary>
    ''' Starts the worker and runs one tick of its timer.
    ''' </summary>
    Private Shared Sub RunWorker(form As frmCSV2Shipcloud)
        form.EnableTimer()
        ' Fails at once if EnableTimer refused to start, as it does when the input folder is
        ' missing.
        Assert.True(form.TimerScandir.Enabled)
        ' One tick runs one scan, and the assertions after RunWorker rely on the import having
        ' finished by then.
        Tick(form.TimerScandir)
    End Sub

    Private Shared Function ByReference(form As frmCSV2Shipcloud, reference As String) As DataSetShippings.ShippingsRow
        ' Single throws when the reference is missing or occurs twice, so each lookup also checks
        ' that it is unique.
        Return RowsOf(form).Single(Function(r) r.Reference_Number = reference)
    End Function

    <Fact>
    Public Sub WorkerImportsEveryRowAndMovesTheFileToTheWorkFolder()
        Dim root = ResetEnvironment()
        Drop(root, "orders.csv", Encoding.UTF8, Header,
             "dhl;standard;;Eva;Muster;;Hauptstraße;5;Dresden;01067;DE;eva@example.org;R-200;2,5;30;20;10",
             "dpd;one_day;Acme GmbH;Max;Mann;Lager 3;Marienplatz;8;München;80331;DE;max@example.org;R-201;3;40;30;20")
        ' A file without the CSV extension stays in the input folder and is only logged as
        ' skipped.
        File.WriteAllText(Path.Combine(root, "in", "notes.pdf"), "not an order")
        Dim form = OpenMainForm()
        Try
            RunWorker(form)

            Assert.Equal(2, RowsOf(form).Count)
            Dim eva = ByReference(form, "R-200")
            ' Fields arrive in header order, and the weight "2,5" from the file is stored as
            ' "2.5".
            Assert.Equal({"dhl", "standard", "Eva", "Muster", "Hauptstraße", "5", "Dresden", "01067", "DE", "eva@example.org", "2.5", "30", "20", "10"},
                         {eva.Carrier, eva.Service, eva.To_First_Name, eva.To_Last_Name, eva.To_Street, eva.To_Street_no, eva.To_City, eva.To_ZIP_Code, eva.To_Country, eva.Notification_Email, eva.Package_Weight, eva.Package_Length, eva.Package_Width, eva.Package_Height})
            Dim max = ByReference(form, "R-201")
            Assert.Equal({"dpd", "one_day", "Acme GmbH", "Lager 3", "München"}, {max.Carrier, max.Service, max.To_Company, max.To_Care_Of, max.To_City})
            Assert.False(max.Label_Created)
            Assert.Equal(2, form.grdLabels.Rows.Count)

            ' Only notes.pdf is left in "in", so the CSV was moved away.
            Assert.Equal({"notes.pdf"}, Directory.GetFiles(Path.Combine(root, "in")).Select(Function(f) Path.GetFileName(f)))
            ' The CSV is moved to "work" under a new name that still ends in .csv.
            Assert.Single(Directory.GetFiles(Path.Combine(root, "work"), "*.csv"))
            Assert.Contains(form.lstBoxLog.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells(2).Value).StartsWith("Warnung! Datei hat nicht die Endung CSV, übersprungen: notes.pdf"))
            ' SavedShipments reads the stored data, which shows that both rows were saved and not
            ' only shown.
            Assert.Equal(2, SavedShipments().Rows.Count)

            ' A file whose name in the work folder is taken waits in the input folder unread and
            ' is imported once the move succeeds.
            Drop(root, "orders.csv", Encoding.UTF8, Header, "dhl;standard;;Ina;Roth;;Hauptstraße;5;Dresden;01067;DE;;R-202;1;10;10;10")
            ' Builds the work-folder names for now and the next four seconds: year, month and day
            ' joined by dashes, then hour, minute and second run together without padding, then
            ' "-orders.csv".
            Dim taken = Enumerable.Range(0, 5).Select(Function(i) Now.AddSeconds(i)).Select(Function(t) Path.Combine(root, "work", t.Year & "-" & t.Month & "-" & t.Day & "-" & t.Hour & t.Minute & t.Second & "-orders.csv")).ToList()
            ' Empty files occupy those names, so moving the new orders.csv fails during the next
            ' tick.
            taken.ForEach(Sub(name) File.WriteAllText(name, ""))
            RunWorker(form)
            ' Still two rows, because the file that could not be moved was not read.
            Assert.Equal(2, RowsOf(form).Count)
            Assert.True(File.Exists(Path.Combine(root, "in", "orders.csv")))
            taken.ForEach(Sub(name) File.Delete(name))
            ' With the names free again, the next tick moves and imports the file, giving three
            ' rows.
            RunWorker(form)
            Assert.Equal(3, RowsOf(form).Count)
            Assert.False(File.Exists(Path.Combine(root, "in", "orders.csv")))
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CustomerFileImportsThroughTheMappingFileChosenInTheCsvTab()
        Dim root = ResetEnvironment()
        Dim mapping = Path.Combine(root, "mapping.csv")
        ' The first line lists the internal field names and the second the customer's column for
        ' each in the same position; service is mapped to a blank.
        File.WriteAllLines(mapping, {"carrier;to[last_name];to[street];to[street_no];to[city];to[zip_code];to[country];package[weight];package[length];package[width];package[height];reference_number;service",
                                     "Versender;Name;Strasse;Hausnr;Ort;PLZ;Land;Gewicht;Laenge;Breite;Hoehe;Bestellnr; "})
        Settings.UseMapping = True
        ' The customer file has its own column order and a .txt name, and it is still imported
        ' with UseMapping on.
        Drop(root, "kunde.txt", Encoding.UTF8, "Bestellnr;Name;Strasse;Hausnr;PLZ;Ort;Land;Versender;Gewicht;Laenge;Breite;Hoehe;service",
             "B-1;Schmidt;Jungfernstieg;1;20354;Hamburg;DE;gls;4;50;40;30;standard")
        Dim form = OpenMainForm()
        Try
            form.txtMappingfile.Text = mapping
            ' The handler is invoked by name; it loads the mapping into grdInputCSV and stores the
            ' path in Settings.MappingFile.
            CallPrivate(form, "txtMappingfile_LostFocus", form, EventArgs.Empty)
            ' Column 0 holds the internal name and column 1 the customer's column.
            Dim shown = form.grdInputCSV.Rows.Cast(Of DataGridViewRow).ToDictionary(Function(r) CStr(r.Cells(0).Value), Function(r) CStr(r.Cells(1).Value))
            Assert.Equal("Versender", shown("carrier"))
            Assert.Equal("Bestellnr", shown("reference_number"))
            ' The blank mapping for service falls back to the name itself, as does to[company],
            ' which the mapping file omits.
            Assert.Equal("service", shown("service"))
            Assert.Equal("to[company]", shown("to[company]"))
            Assert.Equal(mapping, Settings.MappingFile)

            RunWorker(form)
            Dim row = ByReference(form, "B-1")
            ' Values land in the internal fields despite the different order, for example PLZ
            ' "20354" in To_ZIP_Code.
            Assert.Equal({"gls", "Schmidt", "Jungfernstieg", "1", "Hamburg", "20354", "4", "50", "standard"},
                         {row.Carrier, row.To_Last_Name, row.To_Street, row.To_Street_no, row.To_City, row.To_ZIP_Code, row.Package_Weight, row.Package_Length, row.Service})
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub HeaderLineSeparatorAndLatin1AreTakenFromTheSettings()
        Dim root = ResetEnvironment()
        ' The file has no header line, so the columns come from CSVInHeader, split on the comma
        ' separator.
        Settings.CSVInHeader = "carrier,service,to[last_name],to[street],to[street_no],to[city],to[zip_code],to[country],package[weight],package[length],package[width],package[height],reference_number"
        Settings.ValueSeparatorCSVIn = ","
        Settings.CSVImpEncoding = "ISO-8859-1"
        ' Written in Latin-1 with a .tsv name; the umlauts read back intact in the assertion
        ' below.
        Drop(root, "export.tsv", Encoding.GetEncoding("ISO-8859-1"), "hermes,standard,Müller,Königstraße,3,Köln,50667,DE,1,10,10,10,R-300")
        Dim form = OpenMainForm()
        Try
            RunWorker(form)
            Dim row = ByReference(form, "R-300")
            Assert.Equal({"hermes", "Müller", "Königstraße", "Köln"}, {row.Carrier, row.To_Last_Name, row.To_Street, row.To_City})
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ImportRulesSplitTheNumberSwapPackstationFilterMailAndFillTheSender()
        Dim root = ResetEnvironment()
        Settings.StreetNumberAuto = True
        ' Trailing digits, optional spaces and an optional letter are split off the street, so
        ' "Hauptstr. 12a" with an empty number gives "Hauptstr." and "12a".
        Settings.StreetNumberRegexp = "\d+\s*[a-zA-Z]?$"
        ' For the Packstation row, company "12345678" and care-of "Packstation" come out swapped:
        ' To_Company is "Packstation" and To_Care_Of is "12345678".
        Settings.PackstationAuto = True
        Settings.FilterMail = "@marketplace.example;"
        ' Eva's row has no sender, so it gets these defaults with the country stored as "DE";
        ' Paul's own "Eigen" sender gets no default company or city.
        Settings.DefaultFromUsed = True
        Settings.DefaultFromCompany = "Versand GmbH"
        Settings.DefaultFromStreet = "Lagerweg"
        Settings.DefaultFromCity = "Kassel"
        Settings.DefaultFromCountry = "Deutschland - DE"
        ' Adds four columns; Eva's row gives length "0" and width "abc", which both come back
        ' empty, and Paul's row carries the pickup times and a key.
        Drop(root, "orders.csv", Encoding.UTF8, Header & ";from[last_name];pickup_earliest;pickup_latest;apikey",
             "dhl;standard;;Eva;Muster;;Hauptstr. 12a;;Dresden;01067;DE;eva@marketplace.example;R-400;2;0;abc;10;;;;",
             "dhl;standard;12345678;Paul;Post;Packstation;Bahnhofstraße;1;Köln;50667;DE;paul@example.org;R-401;2;30;20;10;Eigen;16.12.2026 08:00:00;16.12.2026 12:00:00;" & OtherApiKey)
        Dim form = OpenMainForm()
        Try
            RunWorker(form)
            Dim eva = ByReference(form, "R-400")
            Assert.Equal({"Hauptstr.", "12a", ""}, {eva.To_Street, eva.To_Street_no, eva.Notification_Email})
            Assert.Equal({"", ""}, {eva.Package_Length, eva.Package_Width})
            Assert.Equal({"Versand GmbH", "Lagerweg", "Kassel", "DE"}, {eva.From_Company, eva.From_Street, eva.From_City, eva.From_Country})

            Dim paul = ByReference(form, "R-401")
            Assert.Equal({"Packstation", "12345678", "1", "paul@example.org"}, {paul.To_Company, paul.To_Care_Of, paul.To_Street_no, paul.Notification_Email})
            Assert.Equal({"Eigen", "", ""}, {paul.From_Last_Name, paul.From_Company, paul.From_City})
            ' The times are given day first with dots and are read back as the same dates at 08:00
            ' and 12:00.
            Assert.Equal(New Date(2026, 12, 16, 8, 0, 0), CDate(paul.pickup_earliest))
            Assert.Equal(New Date(2026, 12, 16, 12, 0, 0), CDate(paul.pickup_latest))
            Assert.Equal(OtherApiKey, paul.APIKey)
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub RepeatedHeadersShortRowsAndNarrowFilesAreSkipped()
        Dim root = ResetEnvironment()
        ' Between the two orders stand a repeated header and a two-field row "x;y"; both are
        ' skipped, so only R-500 and R-501 are imported.
        Drop(root, "a.csv", Encoding.UTF8, Header, "dhl;standard;;Eva;Muster;;Hauptstraße;5;Dresden;01067;DE;;R-500;2;30;20;10", Header, "x;y", "dhl;standard;;Max;Mann;;Marienplatz;8;München;80331;DE;;R-501;2;30;20;10")
        Dim form = OpenMainForm()
        Try
            RunWorker(form)
            Assert.Equal({"R-500", "R-501"}, RowsOf(form).Select(Function(r) r.Reference_Number).OrderBy(Function(r) r))

            ' A file with only four columns adds no rows, but it is still moved out of "in".
            Drop(root, "b.csv", Encoding.UTF8, "carrier;to[last_name];to[city];reference_number", "dhl;Muster;Dresden;R-502")
            RunWorker(form)
            Assert.Equal(2, RowsOf(form).Count)
            Assert.Empty(Directory.GetFiles(Path.Combine(root, "in")))
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub MissingSizesOpenTheEditDialogWhenAskForDataAsks()
        Dim root = ResetEnvironment()
        ' R-600 has an empty weight, and with AskForData set to 1 the import opens the edit dialog
        ' for it.
        Settings.AskForData = 1
        Drop(root, "a.csv", Encoding.UTF8, Header, "dhl;standard;;Eva;Muster;;Hauptstraße;5;Dresden;01067;DE;;R-600;;30;20;10")
        Using answers As New ModalAnswers()
            answers.OnDialog(Of frmEdit)(Sub(dialog)
                                             ' The weight is typed with a comma, "3,5", and stored
                                             ' as "3.5".
                                             dialog.txtGewicht.Text = "3,5"
                                             dialog.OK_Button.PerformClick()
                                         End Sub)
            Dim form = OpenMainForm(answers)
            Try
                RunWorker(form)
                Assert.Equal("3.5", ByReference(form, "R-600").Package_Weight)
            Finally
                form.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub LabelOnImportOnlyForAddressesOfTheMinimumQuality()
        Dim root = ResetEnvironment()
        ' With these settings only the GUT row gets a label on import; the SCHLECHT row stays
        ' without one.
        Settings.LabelGeneration = 0
        Settings.UseGeocoding = True
        Settings.MinAutoQuality = 2
        Drop(root, "a.csv", Encoding.UTF8, Header,
             "dhl;standard;;Eva;Muster;;Unter den Linden;77;Berlin;10117;DE;;R-610;2;30;20;10",
             "dhl;standard;;Max;Mann;;Gibtsnichtweg;3;Berlin;10117;DE;;R-611;2;30;20;10")
        Dim form = OpenMainForm()
        Try
            RunWorker(form)
            Dim good = ByReference(form, "R-610")
            Dim bad = ByReference(form, "R-611")
            Assert.Equal("GUT", good.Adress_Quality)
            Assert.Equal("SCHLECHT", bad.Adress_Quality)
            Assert.True(good.Label_Created)
            Assert.True(File.Exists(good.Label_Path))
            Assert.False(bad.Label_Created)
            ' The import also writes labels_dhl.csv into the "out" folder.
            Assert.True(File.Exists(Path.Combine(root, "out", "labels_dhl.csv")))
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub WorkerStartsOnlyWithACompleteConfiguration()
        Dim root = ResetEnvironment()
        ' Without the input folder EnableTimer refuses and shows the message, and the timer stays
        ' off.
        Directory.Delete(Path.Combine(root, "in"))
        Using answers As New ModalAnswers()
            Dim form = OpenMainForm(answers)
            Try
                form.EnableTimer()
                Assert.False(form.TimerScandir.Enabled)
                Assert.Contains(answers.Messages, Function(m) m.Text = "Eingabeverzeichnis existiert nicht!")

                Directory.CreateDirectory(Path.Combine(root, "in"))
                form.EnableTimer()
                Assert.True(form.TimerScandir.Enabled)
                Assert.Equal("Status: Scan läuft", form.lblStatus.Text)
                ' The stop button turns the timer off and sets the status to stopped.
                form.cmdStopWorker.PerformClick()
                Assert.False(form.TimerScandir.Enabled)
                Assert.Equal("Status: Gestoppt", form.lblStatus.Text)
            Finally
                form.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub DeleteRemovesSelectedRowsAndOnYesTheirLabelFiles()
        Dim root = ResetEnvironment()
        ' The confirmation first gets the answer Yes.
        Using answers As New ModalAnswers(DialogResult.Yes)
            Dim form = OpenMainForm(answers)
            Try
                Dim labels = {Path.Combine(root, "work", "a.pdf"), Path.Combine(root, "work", "b.pdf")}
                For Each label In labels
                    File.WriteAllText(label, "%PDF")
                Next
                Dim first = AddShipment(form, "Label_Path=" & labels(0))
                Dim second = AddShipment(form, "Label_Path=" & labels(1))
                Dim kept = AddShipment(form)

                SelectRows(form, first)
                ' The Delete key handler is invoked by name; on Yes the row's label file is
                ' deleted.
                CallPrivate(form, "grdLabels_KeyDown", form.grdLabels, New KeyEventArgs(Keys.Delete))
                Assert.False(File.Exists(labels(0)))

                ' On No the label file stays, but the row is still removed, since only kept
                ' remains afterwards.
                answers.Answer = DialogResult.No
                SelectRows(form, second)
                form.cmdDelete.PerformClick()
                Assert.True(File.Exists(labels(1)))

                Assert.Equal({kept.ID}, RowsOf(form).Select(Function(r) r.ID))
                ' The deletions are saved too, leaving one stored row.
                Assert.Equal(1, SavedShipments().Rows.Count)
            Finally
                form.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub DeleteAllClearsTheListOnlyOnYes()
        ResetEnvironment()
        Using answers As New ModalAnswers(DialogResult.No)
            Dim form = OpenMainForm(answers)
            Try
                AddShipment(form)
                AddShipment(form)
                ' On No the button removes nothing.
                form.cmdDeleteAll.PerformClick()
                Assert.Equal(2, RowsOf(form).Count)

                answers.Answer = DialogResult.Yes
                ' The menu item clears the list as the button would; on Yes both the table and the
                ' saved data end up empty.
                form.AlleEinträgeLöschenToolStripMenuItem.PerformClick()
                Assert.Empty(RowsOf(form))
                Assert.Equal(0, SavedShipments().Rows.Count)
            Finally
                form.Close()
            End Try
        End Using
    End Sub

End Class
