Imports CSV2Shipcloud

Public Class MainFormTests

    <Fact>
    Public Sub LoadShowsSavedShipmentsAndSettings()
        Dim root = ResetEnvironment()
        Dim saved As New DataSetShippings()
        saved.Shippings.AddShippingsRow("dhl", "Acme", "Eva", "Muster", "", "Hauptstraße", "5", "Dresden", "01067", "", "DE", "20", "10", "30", "2", "R-100", "", "", "", "", "", "", False, "", "False", "", "standard", "", "", "", "EUR", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", False, "")
        saved.Shippings.AddShippingsRow("dpd", "", "Max", "Mustermann", "", "Marienplatz", "8", "München", "80331", "", "DE", "20", "10", "30", "3", "R-101", "", "", "", "", "", "", False, "", "False", "", "standard", "", "", "", "EUR", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", False, "")
        saved.WriteXml(GetShippingsXMLPath())
        Settings.ScanInterval = 4321

        Dim form = OpenMainForm()
        Try
            Dim references = form.grdLabels.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Reference_Number").Value)).ToList()
            Assert.Equal({"R-100", "R-101"}, references)
            Assert.Equal("4321", form.txtScanInterval.Text)
            Assert.Equal(Settings.Eingabeverzeichnis, form.txtInput.Text)
        Finally
            form.Close()
        End Try
    End Sub

End Class
