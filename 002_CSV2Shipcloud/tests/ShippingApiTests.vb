Imports CSV2Shipcloud

''' <summary>
''' Labels, printing, cancelling and pickups against the shipping API stand-in. The licence refusal
''' disables the label button, so label creation starts behind it, at the button's handler.
''' </summary>
Public Class ShippingApiTests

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
        Settings.AutoPrint = True
        Dim form = OpenMainForm()
        Try
            Dim row = AddShipment(form, "Reference_Number=R-700", "Carrier=dpd")
            Dim untouched = AddShipment(form, "Reference_Number=R-701")
            CreateLabels(form, row)

            Assert.True(row.Label_Created)
            Assert.Equal("", row.ShipcloudError)
            Assert.Equal(14, row.Tracking_Number.Length)
            Assert.Equal("4.5", row.Price)
            Assert.StartsWith(Path.Combine(root, "work"), row.Label_Path)
            Assert.StartsWith("%PDF", File.ReadAllText(row.Label_Path))
            Assert.False(untouched.Label_Created)

            Dim output = File.ReadAllLines(Path.Combine(root, "out", "labels_dpd.csv"))
            Assert.Equal({"ref;tracking", "R-700;" & row.Tracking_Number}, output)
            Assert.Contains("SumatraPDF.exe " & row.Label_Path & " -print-to-default", File.ReadAllText(StandinRecord))

            Dim saved As New DataSetShippings()
            saved.ReadXml(GetShippingsXMLPath())
            Assert.Equal(row.Shipcloud_ID, saved.Shippings.Rows.Find(row.ID)("Shipcloud_ID"))
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub OutputCsvGetsItsHeaderOnceWithPlaceholdersAndTheChosenEncoding()
        Dim root = ResetEnvironment()
        Settings.CSVOutFileFormat = "<CARRIER>_<YYYY><MM><DD>.csv"
        Settings.CSVOutFormat = "<REFERENCE_NUMBER>;<PRICE>;<LABEL_URL>"
        Settings.CSVOutEncoding = "ISO-8859-1"
        Dim form = OpenMainForm()
        Try
            Dim first = AddShipment(form, "Reference_Number=Ä-1")
            Dim second = AddShipment(form, "Reference_Number=Ä-2", "Package_Weight=7")
            CreateLabels(form, first, second)

            Dim file = Path.Combine(root, "out", "dhl_" & Now.ToString("yyyyMMdd") & ".csv")
            Dim latin1 = Text.Encoding.GetEncoding("ISO-8859-1")
            Dim lines = IO.File.ReadAllLines(file, latin1)
            Assert.Equal("ref;tracking", lines(0))
            Assert.Equal(3, lines.Length)
            Assert.Matches("^Ä-1;4\.5;https://localhost:8443/labels/\w+\.pdf$", lines.Single(Function(l) l.StartsWith("Ä-1")))
            Assert.Matches("^Ä-2;7\.9;https://localhost:8443/labels/\w+\.pdf$", lines.Single(Function(l) l.StartsWith("Ä-2")))
            Assert.Contains(CByte(&HC4), IO.File.ReadAllBytes(file))
            Assert.DoesNotContain(CByte(&HC3), IO.File.ReadAllBytes(file))
        Finally
            form.Close()
        End Try
    End Sub

End Class
