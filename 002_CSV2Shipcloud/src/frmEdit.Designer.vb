Partial Class frmEdit
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEdit))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Paketdaten = New System.Windows.Forms.GroupBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.cmdScale = New System.Windows.Forms.Button()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.lstType = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtEinheit = New System.Windows.Forms.TextBox()
        Me.txtWert = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lstService = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtHoehe = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtBreite = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtLaenge = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtGewicht = New System.Windows.Forms.TextBox()
        Me.lstCarrier = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.grdAdressen = New System.Windows.Forms.DataGridView()
        Me.Strasse = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PLZ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ort = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Land = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdCheckAdress = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtQuality = New System.Windows.Forms.TextBox()
        Me.grpShipcloudError = New System.Windows.Forms.GroupBox()
        Me.txtShipcloudError = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtTo_City = New System.Windows.Forms.TextBox()
        Me.txtTo_Care_of = New System.Windows.Forms.TextBox()
        Me.txtTo_Street = New System.Windows.Forms.TextBox()
        Me.txtTo_Last_name = New System.Windows.Forms.TextBox()
        Me.txtTo_First_name = New System.Windows.Forms.TextBox()
        Me.txtTo_Company = New System.Windows.Forms.TextBox()
        Me.cmdAdresseSpeichernFrom = New System.Windows.Forms.Button()
        Me.cmdAdresseLöschenFrom = New System.Windows.Forms.Button()
        Me.cmdSetDefaultFrom = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtNNSprache = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtNNEmail = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtNNWaehrung = New System.Windows.Forms.TextBox()
        Me.txtNNBetrag = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.lstAdditionalService = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtBankAccountCode = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtBankAccountNumber = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtBankName = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtBankAccountOwner = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabTo = New System.Windows.Forms.TabPage()
        Me.txtTo_Country = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtPhone = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtReferenz = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtTo_state = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtTo_Zip = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtTo_Street_No = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tabFrom = New System.Windows.Forms.TabPage()
        Me.cmbAdressenFrom = New System.Windows.Forms.ComboBox()
        Me.txtFromCountry = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtFromPhone = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtFromState = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtFromZIP = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtFromCity = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtFromCareOf = New System.Windows.Forms.TextBox()
        Me.txtFromStreetNo = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtFromStreet = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtFromLastName = New System.Windows.Forms.TextBox()
        Me.txtFromFirstName = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtFromCompany = New System.Windows.Forms.TextBox()
        Me.AdressBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.BindingSourceAdresses = New System.Windows.Forms.BindingSource(Me.components)
        Me.DataSetAdresses = New CSV2Shipcloud.DataSetAdresses()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkUsePickupDate = New System.Windows.Forms.CheckBox()
        Me.datetimeLatest = New System.Windows.Forms.DateTimePicker()
        Me.datetimeEarliest = New System.Windows.Forms.DateTimePicker()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.cmdSaveAndCreate = New System.Windows.Forms.Button()
        Me.txtCustomAPIKey = New System.Windows.Forms.ComboBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.cmdScanbutton = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Paketdaten.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.grdAdressen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpShipcloudError.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tabTo.SuspendLayout()
        Me.tabFrom.SuspendLayout()
        CType(Me.AdressBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingSourceAdresses, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSetAdresses, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(1236, 862)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(219, 45)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(4, 5)
        Me.OK_Button.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(100, 35)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(114, 5)
        Me.Cancel_Button.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(100, 35)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Abbrechen"
        '
        'Paketdaten
        '
        Me.Paketdaten.Controls.Add(Me.Label48)
        Me.Paketdaten.Controls.Add(Me.Label47)
        Me.Paketdaten.Controls.Add(Me.cmdScale)
        Me.Paketdaten.Controls.Add(Me.Label46)
        Me.Paketdaten.Controls.Add(Me.Label45)
        Me.Paketdaten.Controls.Add(Me.txtDescription)
        Me.Paketdaten.Controls.Add(Me.Label42)
        Me.Paketdaten.Controls.Add(Me.lstType)
        Me.Paketdaten.Controls.Add(Me.Label31)
        Me.Paketdaten.Controls.Add(Me.Label20)
        Me.Paketdaten.Controls.Add(Me.txtEinheit)
        Me.Paketdaten.Controls.Add(Me.txtWert)
        Me.Paketdaten.Controls.Add(Me.Label19)
        Me.Paketdaten.Controls.Add(Me.lstService)
        Me.Paketdaten.Controls.Add(Me.Label17)
        Me.Paketdaten.Controls.Add(Me.Label16)
        Me.Paketdaten.Controls.Add(Me.txtHoehe)
        Me.Paketdaten.Controls.Add(Me.Label15)
        Me.Paketdaten.Controls.Add(Me.txtBreite)
        Me.Paketdaten.Controls.Add(Me.Label14)
        Me.Paketdaten.Controls.Add(Me.txtLaenge)
        Me.Paketdaten.Controls.Add(Me.Label13)
        Me.Paketdaten.Controls.Add(Me.Label12)
        Me.Paketdaten.Controls.Add(Me.txtGewicht)
        Me.Paketdaten.Controls.Add(Me.lstCarrier)
        Me.Paketdaten.Location = New System.Drawing.Point(15, 512)
        Me.Paketdaten.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Paketdaten.Name = "Paketdaten"
        Me.Paketdaten.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Paketdaten.Size = New System.Drawing.Size(624, 268)
        Me.Paketdaten.TabIndex = 3
        Me.Paketdaten.TabStop = False
        Me.Paketdaten.Text = "Paketdaten"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(578, 137)
        Me.Label48.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(30, 20)
        Me.Label48.TabIndex = 48
        Me.Label48.Text = "cm"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(388, 137)
        Me.Label47.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(30, 20)
        Me.Label47.TabIndex = 47
        Me.Label47.Text = "cm"
        '
        'cmdScale
        '
        Me.cmdScale.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.cmdScale.Location = New System.Drawing.Point(220, 89)
        Me.cmdScale.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmdScale.Name = "cmdScale"
        Me.cmdScale.Size = New System.Drawing.Size(33, 34)
        Me.cmdScale.TabIndex = 39
        Me.cmdScale.Text = "Ã"
        Me.ToolTip1.SetToolTip(Me.cmdScale, "Daten automatisch von einer Waage übernehmen. Dazu wird das Script ""get_scale_va" &
        "lue.cmd"" aufgerufen, welches den Wert zurückgeben muss.")
        Me.cmdScale.UseVisualStyleBackColor = True
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(194, 94)
        Me.Label46.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(28, 20)
        Me.Label46.TabIndex = 46
        Me.Label46.Text = "Kg"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(194, 137)
        Me.Label45.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(30, 20)
        Me.Label45.TabIndex = 45
        Me.Label45.Text = "cm"
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(106, 212)
        Me.txtDescription.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(487, 26)
        Me.txtDescription.TabIndex = 80
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(8, 217)
        Me.Label42.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(88, 20)
        Me.Label42.TabIndex = 44
        Me.Label42.Text = "Beschreib.:"
        '
        'lstType
        '
        Me.lstType.FormattingEnabled = True
        Me.lstType.Items.AddRange(New Object() {"", "books", "bulk", "letter", "parcel", "parcel_letter"})
        Me.lstType.Location = New System.Drawing.Point(404, 69)
        Me.lstType.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.lstType.Name = "lstType"
        Me.lstType.Size = New System.Drawing.Size(190, 28)
        Me.lstType.Sorted = True
        Me.lstType.TabIndex = 73
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(356, 78)
        Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(38, 20)
        Me.Label31.TabIndex = 41
        Me.Label31.Text = "Typ:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(234, 177)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(55, 20)
        Me.Label20.TabIndex = 38
        Me.Label20.Text = "Währ.:"
        '
        'txtEinheit
        '
        Me.txtEinheit.Location = New System.Drawing.Point(298, 172)
        Me.txtEinheit.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtEinheit.Name = "txtEinheit"
        Me.txtEinheit.Size = New System.Drawing.Size(80, 26)
        Me.txtEinheit.TabIndex = 79
        '
        'txtWert
        '
        Me.txtWert.Location = New System.Drawing.Point(106, 172)
        Me.txtWert.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtWert.Name = "txtWert"
        Me.txtWert.Size = New System.Drawing.Size(80, 26)
        Me.txtWert.TabIndex = 78
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(42, 177)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(47, 20)
        Me.Label19.TabIndex = 35
        Me.Label19.Text = "Wert:"
        '
        'lstService
        '
        Me.lstService.FormattingEnabled = True
        Me.lstService.Items.AddRange(New Object() {"one_day", "one_day_early", "returns", "same_day", "standard"})
        Me.lstService.Location = New System.Drawing.Point(404, 29)
        Me.lstService.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.lstService.Name = "lstService"
        Me.lstService.Size = New System.Drawing.Size(190, 28)
        Me.lstService.Sorted = True
        Me.lstService.TabIndex = 72
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(326, 34)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(65, 20)
        Me.Label17.TabIndex = 33
        Me.Label17.Text = "Service:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(429, 137)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(52, 20)
        Me.Label16.TabIndex = 31
        Me.Label16.Text = "Höhe:"
        '
        'txtHoehe
        '
        Me.txtHoehe.Location = New System.Drawing.Point(492, 132)
        Me.txtHoehe.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtHoehe.Name = "txtHoehe"
        Me.txtHoehe.Size = New System.Drawing.Size(80, 26)
        Me.txtHoehe.TabIndex = 77
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(234, 137)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(55, 20)
        Me.Label15.TabIndex = 29
        Me.Label15.Text = "Breite:"
        '
        'txtBreite
        '
        Me.txtBreite.Location = New System.Drawing.Point(298, 132)
        Me.txtBreite.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtBreite.Name = "txtBreite"
        Me.txtBreite.Size = New System.Drawing.Size(80, 26)
        Me.txtBreite.TabIndex = 76
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(38, 137)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(58, 20)
        Me.Label14.TabIndex = 27
        Me.Label14.Text = "Länge:"
        '
        'txtLaenge
        '
        Me.txtLaenge.Location = New System.Drawing.Point(106, 132)
        Me.txtLaenge.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtLaenge.Name = "txtLaenge"
        Me.txtLaenge.Size = New System.Drawing.Size(80, 26)
        Me.txtLaenge.TabIndex = 75
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(24, 97)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(71, 20)
        Me.Label13.TabIndex = 25
        Me.Label13.Text = "Gewicht:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(42, 34)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(60, 20)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "Carrier:"
        '
        'txtGewicht
        '
        Me.txtGewicht.Location = New System.Drawing.Point(106, 92)
        Me.txtGewicht.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtGewicht.Name = "txtGewicht"
        Me.txtGewicht.Size = New System.Drawing.Size(80, 26)
        Me.txtGewicht.TabIndex = 74
        '
        'lstCarrier
        '
        Me.lstCarrier.FormattingEnabled = True
        Me.lstCarrier.Location = New System.Drawing.Point(106, 29)
        Me.lstCarrier.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.lstCarrier.Name = "lstCarrier"
        Me.lstCarrier.Size = New System.Drawing.Size(183, 28)
        Me.lstCarrier.Sorted = True
        Me.lstCarrier.TabIndex = 71
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.grdAdressen)
        Me.GroupBox2.Controls.Add(Me.cmdCheckAdress)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.txtQuality)
        Me.GroupBox2.Location = New System.Drawing.Point(648, 5)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox2.Size = New System.Drawing.Size(812, 314)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Adressprüfung"
        '
        'grdAdressen
        '
        Me.grdAdressen.AllowUserToAddRows = False
        Me.grdAdressen.AllowUserToDeleteRows = False
        Me.grdAdressen.AllowUserToResizeRows = False
        Me.grdAdressen.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.grdAdressen.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdAdressen.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Strasse, Me.Nr, Me.PLZ, Me.Ort, Me.Land})
        Me.grdAdressen.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdAdressen.Location = New System.Drawing.Point(21, 117)
        Me.grdAdressen.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.grdAdressen.MultiSelect = False
        Me.grdAdressen.Name = "grdAdressen"
        Me.grdAdressen.RowHeadersVisible = False
        Me.grdAdressen.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdAdressen.Size = New System.Drawing.Size(782, 177)
        Me.grdAdressen.TabIndex = 26
        '
        'Strasse
        '
        Me.Strasse.HeaderText = "Strasse"
        Me.Strasse.Name = "Strasse"
        Me.Strasse.ReadOnly = True
        '
        'Nr
        '
        Me.Nr.HeaderText = "Nr"
        Me.Nr.Name = "Nr"
        Me.Nr.ReadOnly = True
        Me.Nr.Width = 61
        '
        'PLZ
        '
        Me.PLZ.HeaderText = "PLZ"
        Me.PLZ.Name = "PLZ"
        Me.PLZ.ReadOnly = True
        Me.PLZ.Width = 74
        '
        'Ort
        '
        Me.Ort.HeaderText = "Ort"
        Me.Ort.Name = "Ort"
        Me.Ort.ReadOnly = True
        Me.Ort.Width = 67
        '
        'Land
        '
        Me.Land.HeaderText = "Land"
        Me.Land.Name = "Land"
        Me.Land.ReadOnly = True
        Me.Land.Width = 81
        '
        'cmdCheckAdress
        '
        Me.cmdCheckAdress.Location = New System.Drawing.Point(452, 22)
        Me.cmdCheckAdress.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmdCheckAdress.Name = "cmdCheckAdress"
        Me.cmdCheckAdress.Size = New System.Drawing.Size(351, 43)
        Me.cmdCheckAdress.TabIndex = 6
        Me.cmdCheckAdress.Text = "&Prüfung erneut durchfüren"
        Me.cmdCheckAdress.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(16, 49)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(109, 20)
        Me.Label18.TabIndex = 25
        Me.Label18.Text = "Datenqualität:"
        '
        'txtQuality
        '
        Me.txtQuality.BackColor = System.Drawing.Color.White
        Me.txtQuality.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtQuality.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQuality.ForeColor = System.Drawing.Color.Black
        Me.txtQuality.Location = New System.Drawing.Point(21, 74)
        Me.txtQuality.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtQuality.Name = "txtQuality"
        Me.txtQuality.ReadOnly = True
        Me.txtQuality.Size = New System.Drawing.Size(780, 30)
        Me.txtQuality.TabIndex = 24
        Me.txtQuality.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'grpShipcloudError
        '
        Me.grpShipcloudError.Controls.Add(Me.txtShipcloudError)
        Me.grpShipcloudError.Location = New System.Drawing.Point(648, 575)
        Me.grpShipcloudError.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.grpShipcloudError.Name = "grpShipcloudError"
        Me.grpShipcloudError.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.grpShipcloudError.Size = New System.Drawing.Size(810, 205)
        Me.grpShipcloudError.TabIndex = 6
        Me.grpShipcloudError.TabStop = False
        Me.grpShipcloudError.Text = "Shipcloud Fehler"
        '
        'txtShipcloudError
        '
        Me.txtShipcloudError.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtShipcloudError.Location = New System.Drawing.Point(9, 25)
        Me.txtShipcloudError.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtShipcloudError.Multiline = True
        Me.txtShipcloudError.Name = "txtShipcloudError"
        Me.txtShipcloudError.ReadOnly = True
        Me.txtShipcloudError.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtShipcloudError.Size = New System.Drawing.Size(790, 159)
        Me.txtShipcloudError.TabIndex = 7
        '
        'txtTo_City
        '
        Me.txtTo_City.Location = New System.Drawing.Point(105, 211)
        Me.txtTo_City.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtTo_City.Name = "txtTo_City"
        Me.txtTo_City.Size = New System.Drawing.Size(504, 26)
        Me.txtTo_City.TabIndex = 35
        Me.ToolTip1.SetToolTip(Me.txtTo_City, "Stadt < 30 Zeichen, UPS druckt nur 15")
        '
        'txtTo_Care_of
        '
        Me.txtTo_Care_of.Location = New System.Drawing.Point(105, 131)
        Me.txtTo_Care_of.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtTo_Care_of.Name = "txtTo_Care_of"
        Me.txtTo_Care_of.Size = New System.Drawing.Size(504, 26)
        Me.txtTo_Care_of.TabIndex = 30
        Me.ToolTip1.SetToolTip(Me.txtTo_Care_of, "Zu Händen < 30 Zeichen")
        '
        'txtTo_Street
        '
        Me.txtTo_Street.Location = New System.Drawing.Point(105, 171)
        Me.txtTo_Street.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtTo_Street.Name = "txtTo_Street"
        Me.txtTo_Street.Size = New System.Drawing.Size(409, 26)
        Me.txtTo_Street.TabIndex = 31
        Me.ToolTip1.SetToolTip(Me.txtTo_Street, "Strasse + Hausnummer < 30 Zeichen")
        '
        'txtTo_Last_name
        '
        Me.txtTo_Last_name.Location = New System.Drawing.Point(105, 91)
        Me.txtTo_Last_name.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtTo_Last_name.Name = "txtTo_Last_name"
        Me.txtTo_Last_name.Size = New System.Drawing.Size(504, 26)
        Me.txtTo_Last_name.TabIndex = 29
        Me.ToolTip1.SetToolTip(Me.txtTo_Last_name, "Vorname + Nachname < 30 Zeichen")
        '
        'txtTo_First_name
        '
        Me.txtTo_First_name.Location = New System.Drawing.Point(105, 51)
        Me.txtTo_First_name.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtTo_First_name.Name = "txtTo_First_name"
        Me.txtTo_First_name.Size = New System.Drawing.Size(504, 26)
        Me.txtTo_First_name.TabIndex = 27
        Me.ToolTip1.SetToolTip(Me.txtTo_First_name, "Vorname + Nachname < 30 Zeichen")
        '
        'txtTo_Company
        '
        Me.txtTo_Company.Location = New System.Drawing.Point(105, 11)
        Me.txtTo_Company.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtTo_Company.Name = "txtTo_Company"
        Me.txtTo_Company.Size = New System.Drawing.Size(504, 26)
        Me.txtTo_Company.TabIndex = 26
        Me.ToolTip1.SetToolTip(Me.txtTo_Company, "Firma < 30 Zeichen")
        '
        'cmdAdresseSpeichernFrom
        '
        Me.cmdAdresseSpeichernFrom.Location = New System.Drawing.Point(27, 9)
        Me.cmdAdresseSpeichernFrom.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmdAdresseSpeichernFrom.Name = "cmdAdresseSpeichernFrom"
        Me.cmdAdresseSpeichernFrom.Size = New System.Drawing.Size(114, 32)
        Me.cmdAdresseSpeichernFrom.TabIndex = 74
        Me.cmdAdresseSpeichernFrom.Text = "Speichern"
        Me.ToolTip1.SetToolTip(Me.cmdAdresseSpeichernFrom, "Adresse speichern / aktualisieren")
        Me.cmdAdresseSpeichernFrom.UseVisualStyleBackColor = True
        '
        'cmdAdresseLöschenFrom
        '
        Me.cmdAdresseLöschenFrom.Location = New System.Drawing.Point(150, 9)
        Me.cmdAdresseLöschenFrom.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmdAdresseLöschenFrom.Name = "cmdAdresseLöschenFrom"
        Me.cmdAdresseLöschenFrom.Size = New System.Drawing.Size(126, 32)
        Me.cmdAdresseLöschenFrom.TabIndex = 75
        Me.cmdAdresseLöschenFrom.Text = "Löschen"
        Me.ToolTip1.SetToolTip(Me.cmdAdresseLöschenFrom, "Adresse löschen")
        Me.cmdAdresseLöschenFrom.UseVisualStyleBackColor = True
        '
        'cmdSetDefaultFrom
        '
        Me.cmdSetDefaultFrom.Location = New System.Drawing.Point(285, 9)
        Me.cmdSetDefaultFrom.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmdSetDefaultFrom.Name = "cmdSetDefaultFrom"
        Me.cmdSetDefaultFrom.Size = New System.Drawing.Size(324, 32)
        Me.cmdSetDefaultFrom.TabIndex = 76
        Me.cmdSetDefaultFrom.Text = "Als Standardabsendeadresse setzen"
        Me.ToolTip1.SetToolTip(Me.cmdSetDefaultFrom, "Adresse löschen")
        Me.cmdSetDefaultFrom.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtNNSprache)
        Me.GroupBox3.Controls.Add(Me.Label30)
        Me.GroupBox3.Controls.Add(Me.Label29)
        Me.GroupBox3.Controls.Add(Me.txtNNEmail)
        Me.GroupBox3.Controls.Add(Me.Label22)
        Me.GroupBox3.Controls.Add(Me.txtNNWaehrung)
        Me.GroupBox3.Controls.Add(Me.txtNNBetrag)
        Me.GroupBox3.Controls.Add(Me.Label23)
        Me.GroupBox3.Controls.Add(Me.lstAdditionalService)
        Me.GroupBox3.Controls.Add(Me.Label24)
        Me.GroupBox3.Controls.Add(Me.Label25)
        Me.GroupBox3.Controls.Add(Me.txtBankAccountCode)
        Me.GroupBox3.Controls.Add(Me.Label26)
        Me.GroupBox3.Controls.Add(Me.txtBankAccountNumber)
        Me.GroupBox3.Controls.Add(Me.Label27)
        Me.GroupBox3.Controls.Add(Me.txtBankName)
        Me.GroupBox3.Controls.Add(Me.Label28)
        Me.GroupBox3.Controls.Add(Me.txtBankAccountOwner)
        Me.GroupBox3.Location = New System.Drawing.Point(648, 328)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox3.Size = New System.Drawing.Size(810, 238)
        Me.GroupBox3.TabIndex = 7
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Zusatzservice (Nachnahme-Daten)"
        '
        'txtNNSprache
        '
        Me.txtNNSprache.Location = New System.Drawing.Point(495, 111)
        Me.txtNNSprache.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtNNSprache.Name = "txtNNSprache"
        Me.txtNNSprache.Size = New System.Drawing.Size(102, 26)
        Me.txtNNSprache.TabIndex = 41
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(416, 115)
        Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(73, 20)
        Me.Label30.TabIndex = 42
        Me.Label30.Text = "Sprache:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(432, 78)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(57, 20)
        Me.Label29.TabIndex = 40
        Me.Label29.Text = "E-Mail:"
        '
        'txtNNEmail
        '
        Me.txtNNEmail.Location = New System.Drawing.Point(495, 72)
        Me.txtNNEmail.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtNNEmail.Name = "txtNNEmail"
        Me.txtNNEmail.Size = New System.Drawing.Size(278, 26)
        Me.txtNNEmail.TabIndex = 39
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(608, 35)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(55, 20)
        Me.Label22.TabIndex = 38
        Me.Label22.Text = "Währ.:"
        '
        'txtNNWaehrung
        '
        Me.txtNNWaehrung.Location = New System.Drawing.Point(672, 31)
        Me.txtNNWaehrung.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtNNWaehrung.Name = "txtNNWaehrung"
        Me.txtNNWaehrung.Size = New System.Drawing.Size(102, 26)
        Me.txtNNWaehrung.TabIndex = 29
        '
        'txtNNBetrag
        '
        Me.txtNNBetrag.Location = New System.Drawing.Point(495, 32)
        Me.txtNNBetrag.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtNNBetrag.Name = "txtNNBetrag"
        Me.txtNNBetrag.Size = New System.Drawing.Size(102, 26)
        Me.txtNNBetrag.TabIndex = 28
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(429, 35)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(61, 20)
        Me.Label23.TabIndex = 35
        Me.Label23.Text = "Betrag:"
        '
        'lstAdditionalService
        '
        Me.lstAdditionalService.FormattingEnabled = True
        Me.lstAdditionalService.Items.AddRange(New Object() {"", "advance_notice", "cash_on_delivery", "drop_authorization", "saturday_delivery"})
        Me.lstAdditionalService.Location = New System.Drawing.Point(144, 29)
        Me.lstAdditionalService.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.lstAdditionalService.Name = "lstAdditionalService"
        Me.lstAdditionalService.Size = New System.Drawing.Size(234, 28)
        Me.lstAdditionalService.Sorted = True
        Me.lstAdditionalService.TabIndex = 34
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(66, 37)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(65, 20)
        Me.Label24.TabIndex = 33
        Me.Label24.Text = "Service:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(93, 195)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(40, 20)
        Me.Label25.TabIndex = 31
        Me.Label25.Text = "BIC:"
        '
        'txtBankAccountCode
        '
        Me.txtBankAccountCode.Location = New System.Drawing.Point(144, 191)
        Me.txtBankAccountCode.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtBankAccountCode.Name = "txtBankAccountCode"
        Me.txtBankAccountCode.Size = New System.Drawing.Size(234, 26)
        Me.txtBankAccountCode.TabIndex = 27
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(81, 155)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(51, 20)
        Me.Label26.TabIndex = 29
        Me.Label26.Text = "IBAN:"
        '
        'txtBankAccountNumber
        '
        Me.txtBankAccountNumber.Location = New System.Drawing.Point(144, 151)
        Me.txtBankAccountNumber.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtBankAccountNumber.Name = "txtBankAccountNumber"
        Me.txtBankAccountNumber.Size = New System.Drawing.Size(234, 26)
        Me.txtBankAccountNumber.TabIndex = 26
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(36, 115)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(96, 20)
        Me.Label27.TabIndex = 27
        Me.Label27.Text = "Bank Name:"
        '
        'txtBankName
        '
        Me.txtBankName.Location = New System.Drawing.Point(144, 111)
        Me.txtBankName.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtBankName.Name = "txtBankName"
        Me.txtBankName.Size = New System.Drawing.Size(234, 26)
        Me.txtBankName.TabIndex = 25
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(24, 75)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(111, 20)
        Me.Label28.TabIndex = 25
        Me.Label28.Text = "Kontobesitzer:"
        '
        'txtBankAccountOwner
        '
        Me.txtBankAccountOwner.Location = New System.Drawing.Point(144, 71)
        Me.txtBankAccountOwner.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtBankAccountOwner.Name = "txtBankAccountOwner"
        Me.txtBankAccountOwner.Size = New System.Drawing.Size(234, 26)
        Me.txtBankAccountOwner.TabIndex = 24
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabTo)
        Me.TabControl1.Controls.Add(Me.tabFrom)
        Me.TabControl1.Location = New System.Drawing.Point(9, 5)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(630, 505)
        Me.TabControl1.TabIndex = 8
        '
        'tabTo
        '
        Me.tabTo.BackColor = System.Drawing.SystemColors.Control
        Me.tabTo.Controls.Add(Me.txtTo_Country)
        Me.tabTo.Controls.Add(Me.Label21)
        Me.tabTo.Controls.Add(Me.txtPhone)
        Me.tabTo.Controls.Add(Me.Label11)
        Me.tabTo.Controls.Add(Me.txtReferenz)
        Me.tabTo.Controls.Add(Me.Label10)
        Me.tabTo.Controls.Add(Me.txtEmail)
        Me.tabTo.Controls.Add(Me.Label9)
        Me.tabTo.Controls.Add(Me.txtTo_state)
        Me.tabTo.Controls.Add(Me.Label8)
        Me.tabTo.Controls.Add(Me.Label7)
        Me.tabTo.Controls.Add(Me.txtTo_Zip)
        Me.tabTo.Controls.Add(Me.Label6)
        Me.tabTo.Controls.Add(Me.txtTo_City)
        Me.tabTo.Controls.Add(Me.Label5)
        Me.tabTo.Controls.Add(Me.txtTo_Care_of)
        Me.tabTo.Controls.Add(Me.txtTo_Street_No)
        Me.tabTo.Controls.Add(Me.Label4)
        Me.tabTo.Controls.Add(Me.txtTo_Street)
        Me.tabTo.Controls.Add(Me.Label3)
        Me.tabTo.Controls.Add(Me.Label2)
        Me.tabTo.Controls.Add(Me.txtTo_Last_name)
        Me.tabTo.Controls.Add(Me.txtTo_First_name)
        Me.tabTo.Controls.Add(Me.Label1)
        Me.tabTo.Controls.Add(Me.txtTo_Company)
        Me.tabTo.Location = New System.Drawing.Point(4, 29)
        Me.tabTo.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tabTo.Name = "tabTo"
        Me.tabTo.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tabTo.Size = New System.Drawing.Size(622, 472)
        Me.tabTo.TabIndex = 0
        Me.tabTo.Text = "Empfänger"
        '
        'txtTo_Country
        '
        Me.txtTo_Country.AutoCompleteCustomSource.AddRange(New String() {"Deutschland - DE", "Afghanistan - AF", "Ägypten - EG", "Ålandinseln - AX", "Albanien - AL", "Algerien - DZ", "Amerikanisch Samoa - AS", "Andorra - AD", "Angola - AO", "Anguilla - AI", "Antarktis - AQ", "Antigua und Barbuda - AG", "Äquatorialguinea - GQ", "Argentinien - AR", "Armenien - AM", "Aruba - AW", "Aserbaidschan - AZ", "Äthiopien - ET", "Australien - AU", "Bahamas - BS", "Bahrain - BH", "Bangladesch - BD", "Barbados - BB", "Belarus - BY", "Belgien - BE", "Belize - BZ", "Benin - BJ", "Bermuda - BM", "Bhutan - BT", "Bolivien - BO", "Bosnien und Herzegowina - BA", "Botswana - BW", "Bouvetinsel - BV", "Brasilien - BR", "Britisches Territorium im Indischen Ozean - IO", "Brunei - BN", "Bulgarien - BG", "Burkina Faso - BF", "Burundi - BI", "Chile - CL", "China - CN", "Cookinseln - CK", "Costa Rica - CR", "Curaçao - CW", "Dänemark - DK", "Demokratische Republik Kongo - CD", "Deutschland - DE", "Dominica - DM", "Dominikanische Republik - DO", "Dschibuti - DJ", "Ecuador - EC", "El Salvador - SV", "Elfenbeinküste - CI", "Eritrea - ER", "Estland - EE", "Falklandinseln - FK", "Färöer-Inseln - FO", "Fidschi - FJ", "Finnland - FI", "Frankreich - FR", "Französisch-Guayana - GF", "Französisch-Polynesien - PF", "Französische Süd- und Antarktisgebiete - TF", "Gabun - GA", "Gambia - GM", "Georgien - GE", "Ghana - GH", "Gibraltar - GI", "Grenada - GD", "Griechenland - GR", "Grönland - GL", "Guadeloupe - GP", "Guam - GU", "Guatemala - GT", "Guernsey - GG", "Guinea - GN", "Guinea-Bissau - GW", "Guyana - GY", "Haiti - HT", "Heard und McDonaldinseln - HM", "Honduras - HN", "Hongkong - HK", "Indien - IN", "Indonesien - ID", "Insel Man - IM", "Irak - IQ", "Iran - IR", "Irland - IE", "Island - IS", "Israel - IL", "Italien - IT", "Jamaika - JM", "Japan - JP", "Jemen - YE", "Jersey - JE", "Jordanien - JO", "Jungferninseln (UK) - VG", "Jungferninseln (US) - VI", "Kaimaninseln - KY", "Kambodscha - KH", "Kamerun - CM", "Kanada - CA", "Kap Verde - CV", "Kasachstan - KZ", "Katar - QA", "Kenia - KE", "Kirgisistan - KG", "Kiribati - KI", "Kokosinseln - CC", "Kolumbien - CO", "Komoren - KM", "Kongo - CG", "Kosovo - XK", "Kroatien - HR", "Kuba - CU", "Kuwait - KW", "Laos - LA", "Lesotho - LS", "Lettland - LV", "Libanon - LB", "Liberia - LR", "Libyen - LY", "Liechtenstein - LI", "Litauen - LT", "Luxemburg - LU", "Macau - MO", "Madagaskar - MG", "Malawi - MW", "Malaysia - MY", "Malediven - MV", "Mali - ML", "Malta - MT", "Marokko - MA", "Marshallinseln - MH", "Martinique - MQ", "Mauretanien - MR", "Mauritius - MU", "Mayotte - YT", "Mazedonien - MK", "Mexiko - MX", "Mikronesien - FM", "Moldawien - MD", "Monaco - MC", "Mongolei - MN", "Montenegro - ME", "Montserrat - MS", "Mosambik - MZ", "Myanmar - MM", "Namibia - NA", "Nauru - NR", "Nepal - NP", "Neukaledonien - NC", "Neuseeland - NZ", "Nicaragua - NI", "Niederlande - NL", "Niederländische Antillen - AN", "Niger - NE", "Nigeria - NG", "Niue - NU", "Nordkorea - KP", "Nördliche Marianen - MP", "Norfolkinsel - NF", "Norwegen - NO", "Oman - OM", "Österreich - AT", "Osttimor - TL", "Pakistan - PK", "Palästina - PS", "Palau - PW", "Panama - PA", "Papua-Neuguinea - PG", "Paraguay - PY", "Peru - PE", "Philippinen - PH", "Pitcairninseln - PN", "Polen - PL", "Portugal - PT", "Puerto Rico - PR", "Réunion - RE", "Ruanda - RW", "Rumänien - RO", "Russland - RU", "Salomonen - SB", "Sambia - ZM", "Samoa - WS", "San Marino - SM", "Sankt Bartholomäus - BL", "São Tomé und Príncipe - ST", "Saudi-Arabien - SA", "Schweden - SE", "Schweiz - CH", "Senegal - SN", "Serbien - RS", "Seychellen - SC", "Sierra Leone - SL", "Simbabwe - ZW", "Singapur - SG", "Sint Maarten - SX", "Slowakei - SK", "Slowenien - SI", "Somalia - SO", "Spanien - ES", "Sri Lanka - LK", "St. Helena - SH", "St. Kitts und Nevis - KN", "St. Lucia - LC", "St. Pierre und Miquelon - PM", "St. Vincent und die Grenadinen - VC", "Südafrika - ZA", "Sudan - SD", "Südgeorgien und die Südlichen Sandwichinseln - GS", "Südkorea - KR", "Südsudan - SS", "Suriname - SR", "Svalbard und Jan Mayen - SJ", "Swasiland - SZ", "Syrien - SY", "Tadschikistan - TJ", "Taiwan - TW", "Tansania - TZ", "Thailand - TH", "Togo - TG", "Tokelau - TK", "Tonga - TO", "Trinidad und Tobago - TT", "Tschad - TD", "Tschechien - CZ", "Tunesien - TN", "Türkei - TR", "Turkmenistan - TM", "Turks und Caicosinseln - TC", "Tuvalu - TV", "Uganda - UG", "Ukraine - UA", "Ungarn - HU", "Uruguay - UY", "Usbekistan - UZ", "Vanuatu - VU", "Vatikanstadt - VA", "Venezuela - VE", "Vereinigte Arabische Emirate - AE", "Vereinigte Staaten von Amerika - US", "Vereinigtes Königreich - GB", "Vietnam - VN", "Wallis und Futuna - WF", "Weihnachtsinsel - CX", "Westsahara - EH", "Zentralafrikanische Republik - CF", "Zypern - CY"})
        Me.txtTo_Country.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtTo_Country.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.txtTo_Country.Items.AddRange(New Object() {"", "Afghanistan - AF", "Ägypten - EG", "Ålandinseln - AX", "Albanien - AL", "Algerien - DZ", "Amerikanisch Samoa - AS", "Andorra - AD", "Angola - AO", "Anguilla - AI", "Antarktis - AQ", "Antigua und Barbuda - AG", "Äquatorialguinea - GQ", "Argentinien - AR", "Armenien - AM", "Aruba - AW", "Aserbaidschan - AZ", "Äthiopien - ET", "Australien - AU", "Bahamas - BS", "Bahrain - BH", "Bangladesch - BD", "Barbados - BB", "Belarus - BY", "Belgien - BE", "Belize - BZ", "Benin - BJ", "Bermuda - BM", "Bhutan - BT", "Bolivien - BO", "Bosnien und Herzegowina - BA", "Botswana - BW", "Bouvetinsel - BV", "Brasilien - BR", "Britisches Territorium im Indischen Ozean - IO", "Brunei - BN", "Bulgarien - BG", "Burkina Faso - BF", "Burundi - BI", "Chile - CL", "China - CN", "Cookinseln - CK", "Costa Rica - CR", "Curaçao - CW", "Dänemark - DK", "Demokratische Republik Kongo - CD", "Deutschland - DE", "Dominica - DM", "Dominikanische Republik - DO", "Dschibuti - DJ", "Ecuador - EC", "El Salvador - SV", "Elfenbeinküste - CI", "Eritrea - ER", "Estland - EE", "Falklandinseln - FK", "Färöer-Inseln - FO", "Fidschi - FJ", "Finnland - FI", "Frankreich - FR", "Französisch-Guayana - GF", "Französisch-Polynesien - PF", "Französische Süd- und Antarktisgebiete - TF", "Gabun - GA", "Gambia - GM", "Georgien - GE", "Ghana - GH", "Gibraltar - GI", "Grenada - GD", "Griechenland - GR", "Grönland - GL", "Guadeloupe - GP", "Guam - GU", "Guatemala - GT", "Guernsey - GG", "Guinea-Bissau - GW", "Guinea - GN", "Guyana - GY", "Haiti - HT", "Heard und McDonaldinseln - HM", "Honduras - HN", "Hongkong - HK", "Indien - IN", "Indonesien - ID", "Insel Man - IM", "Irak - IQ", "Iran - IR", "Irland - IE", "Island - IS", "Israel - IL", "Italien - IT", "Jamaika - JM", "Japan - JP", "Jemen - YE", "Jersey - JE", "Jordanien - JO", "Jungferninseln (UK) - VG", "Jungferninseln (US) - VI", "Kaimaninseln - KY", "Kambodscha - KH", "Kamerun - CM", "Kanada - CA", "Kap Verde - CV", "Kasachstan - KZ", "Katar - QA", "Kenia - KE", "Kirgisistan - KG", "Kiribati - KI", "Kokosinseln - CC", "Kolumbien - CO", "Komoren - KM", "Kongo - CG", "Kosovo - XK", "Kroatien - HR", "Kuba - CU", "Kuwait - KW", "Laos - LA", "Lesotho - LS", "Lettland - LV", "Libanon - LB", "Liberia - LR", "Libyen - LY", "Liechtenstein - LI", "Litauen - LT", "Luxemburg - LU", "Macau - MO", "Madagaskar - MG", "Malawi - MW", "Malaysia - MY", "Malediven - MV", "Mali - ML", "Malta - MT", "Marokko - MA", "Marshallinseln - MH", "Martinique - MQ", "Mauretanien - MR", "Mauritius - MU", "Mayotte - YT", "Mazedonien - MK", "Mexiko - MX", "Mikronesien - FM", "Moldawien - MD", "Monaco - MC", "Mongolei - MN", "Montenegro - ME", "Montserrat - MS", "Mosambik - MZ", "Myanmar - MM", "Namibia - NA", "Nauru - NR", "Nepal - NP", "Neukaledonien - NC", "Neuseeland - NZ", "Nicaragua - NI", "Niederlande - NL", "Niederländische Antillen - AN", "Niger - NE", "Nigeria - NG", "Niue - NU", "Nordkorea - KP", "Nördliche Marianen - MP", "Norfolkinsel - NF", "Norwegen - NO", "Oman - OM", "Österreich - AT", "Osttimor - TL", "Pakistan - PK", "Palästina - PS", "Palau - PW", "Panama - PA", "Papua-Neuguinea - PG", "Paraguay - PY", "Peru - PE", "Philippinen - PH", "Pitcairninseln - PN", "Polen - PL", "Portugal - PT", "Puerto Rico - PR", "Réunion - RE", "Ruanda - RW", "Rumänien - RO", "Russland - RU", "Salomonen - SB", "Sambia - ZM", "Samoa - WS", "San Marino - SM", "Sankt Bartholomäus - BL", "São Tomé und Príncipe - ST", "Saudi-Arabien - SA", "Schweden - SE", "Schweiz - CH", "Senegal - SN", "Serbien - RS", "Seychellen - SC", "Sierra Leone - SL", "Simbabwe - ZW", "Singapur - SG", "Sint Maarten - SX", "Slowakei - SK", "Slowenien - SI", "Somalia - SO", "Spanien - ES", "Sri Lanka - LK", "St. Helena - SH", "St. Kitts und Nevis - KN", "St. Lucia - LC", "St. Pierre und Miquelon - PM", "St. Vincent und die Grenadinen - VC", "Südafrika - ZA", "Sudan - SD", "Südgeorgien und die Südlichen Sandwichinseln - GS", "Südkorea - KR", "Südsudan - SS", "Suriname - SR", "Svalbard und Jan Mayen - SJ", "Swasiland - SZ", "Syrien - SY", "Tadschikistan - TJ", "Taiwan - TW", "Tansania - TZ", "Thailand - TH", "Togo - TG", "Tokelau - TK", "Tonga - TO", "Trinidad und Tobago - TT", "Tschad - TD", "Tschechien - CZ", "Tunesien - TN", "Türkei - TR", "Turkmenistan - TM", "Turks und Caicosinseln - TC", "Tuvalu - TV", "Uganda - UG", "Ukraine - UA", "Ungarn - HU", "Uruguay - UY", "Usbekistan - UZ", "Vanuatu - VU", "Vatikanstadt - VA", "Venezuela - VE", "Vereinigte Arabische Emirate - AE", "Vereinigte Staaten von Amerika - US", "Vereinigtes Königreich - GB", "Vietnam - VN", "Wallis und Futuna - WF", "Weihnachtsinsel - CX", "Westsahara - EH", "Zentralafrikanische Republik - CF", "Zypern - CY"})
        Me.txtTo_Country.Location = New System.Drawing.Point(105, 289)
        Me.txtTo_Country.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtTo_Country.Name = "txtTo_Country"
        Me.txtTo_Country.Size = New System.Drawing.Size(502, 28)
        Me.txtTo_Country.TabIndex = 51
        Me.txtTo_Country.Text = "Deutschland - DE"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(27, 415)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(66, 20)
        Me.Label21.TabIndex = 50
        Me.Label21.Text = "Telefon:"
        '
        'txtPhone
        '
        Me.txtPhone.Location = New System.Drawing.Point(105, 411)
        Me.txtPhone.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(504, 26)
        Me.txtPhone.TabIndex = 49
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(20, 375)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(79, 20)
        Me.Label11.TabIndex = 48
        Me.Label11.Text = "Referenz:"
        '
        'txtReferenz
        '
        Me.txtReferenz.Location = New System.Drawing.Point(105, 371)
        Me.txtReferenz.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtReferenz.Name = "txtReferenz"
        Me.txtReferenz.Size = New System.Drawing.Size(504, 26)
        Me.txtReferenz.TabIndex = 42
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(38, 335)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(57, 20)
        Me.Label10.TabIndex = 47
        Me.Label10.Text = "E-Mail:"
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(105, 331)
        Me.txtEmail.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(504, 26)
        Me.txtEmail.TabIndex = 41
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(236, 255)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(52, 20)
        Me.Label9.TabIndex = 46
        Me.Label9.Text = "Staat:"
        '
        'txtTo_state
        '
        Me.txtTo_state.Location = New System.Drawing.Point(297, 251)
        Me.txtTo_state.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtTo_state.Name = "txtTo_state"
        Me.txtTo_state.Size = New System.Drawing.Size(310, 26)
        Me.txtTo_state.TabIndex = 38
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(50, 295)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(49, 20)
        Me.Label8.TabIndex = 45
        Me.Label8.Text = "Land:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(56, 255)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(42, 20)
        Me.Label7.TabIndex = 44
        Me.Label7.Text = "PLZ:"
        '
        'txtTo_Zip
        '
        Me.txtTo_Zip.Location = New System.Drawing.Point(105, 251)
        Me.txtTo_Zip.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtTo_Zip.Name = "txtTo_Zip"
        Me.txtTo_Zip.Size = New System.Drawing.Size(122, 26)
        Me.txtTo_Zip.TabIndex = 37
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(48, 215)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(52, 20)
        Me.Label6.TabIndex = 43
        Me.Label6.Text = "Stadt:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 135)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(93, 20)
        Me.Label5.TabIndex = 40
        Me.Label5.Text = "Zu Händen:"
        '
        'txtTo_Street_No
        '
        Me.txtTo_Street_No.Location = New System.Drawing.Point(525, 171)
        Me.txtTo_Street_No.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtTo_Street_No.Name = "txtTo_Street_No"
        Me.txtTo_Street_No.Size = New System.Drawing.Size(84, 26)
        Me.txtTo_Street_No.TabIndex = 34
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(33, 175)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(68, 20)
        Me.Label4.TabIndex = 36
        Me.Label4.Text = "Strasse:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 95)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 20)
        Me.Label3.TabIndex = 33
        Me.Label3.Text = "Nachname:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(22, 55)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 20)
        Me.Label2.TabIndex = 32
        Me.Label2.Text = "Vorname:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(48, 15)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 20)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "Firma:"
        '
        'tabFrom
        '
        Me.tabFrom.BackColor = System.Drawing.SystemColors.Control
        Me.tabFrom.Controls.Add(Me.cmdSetDefaultFrom)
        Me.tabFrom.Controls.Add(Me.cmdAdresseLöschenFrom)
        Me.tabFrom.Controls.Add(Me.cmdAdresseSpeichernFrom)
        Me.tabFrom.Controls.Add(Me.cmbAdressenFrom)
        Me.tabFrom.Controls.Add(Me.txtFromCountry)
        Me.tabFrom.Controls.Add(Me.Label32)
        Me.tabFrom.Controls.Add(Me.txtFromPhone)
        Me.tabFrom.Controls.Add(Me.Label33)
        Me.tabFrom.Controls.Add(Me.txtFromState)
        Me.tabFrom.Controls.Add(Me.Label34)
        Me.tabFrom.Controls.Add(Me.Label35)
        Me.tabFrom.Controls.Add(Me.txtFromZIP)
        Me.tabFrom.Controls.Add(Me.Label36)
        Me.tabFrom.Controls.Add(Me.txtFromCity)
        Me.tabFrom.Controls.Add(Me.Label37)
        Me.tabFrom.Controls.Add(Me.txtFromCareOf)
        Me.tabFrom.Controls.Add(Me.txtFromStreetNo)
        Me.tabFrom.Controls.Add(Me.Label38)
        Me.tabFrom.Controls.Add(Me.txtFromStreet)
        Me.tabFrom.Controls.Add(Me.Label39)
        Me.tabFrom.Controls.Add(Me.Label40)
        Me.tabFrom.Controls.Add(Me.txtFromLastName)
        Me.tabFrom.Controls.Add(Me.txtFromFirstName)
        Me.tabFrom.Controls.Add(Me.Label41)
        Me.tabFrom.Controls.Add(Me.txtFromCompany)
        Me.tabFrom.Location = New System.Drawing.Point(4, 29)
        Me.tabFrom.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tabFrom.Name = "tabFrom"
        Me.tabFrom.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tabFrom.Size = New System.Drawing.Size(622, 472)
        Me.tabFrom.TabIndex = 1
        Me.tabFrom.Text = "Absender"
        '
        'cmbAdressenFrom
        '
        Me.cmbAdressenFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAdressenFrom.FormattingEnabled = True
        Me.cmbAdressenFrom.Items.AddRange(New Object() {"... Als neue Adresse speichern"})
        Me.cmbAdressenFrom.Location = New System.Drawing.Point(28, 46)
        Me.cmbAdressenFrom.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmbAdressenFrom.Name = "cmbAdressenFrom"
        Me.cmbAdressenFrom.Size = New System.Drawing.Size(580, 28)
        Me.cmbAdressenFrom.Sorted = True
        Me.cmbAdressenFrom.TabIndex = 73
        '
        'txtFromCountry
        '
        Me.txtFromCountry.AutoCompleteCustomSource.AddRange(New String() {"Afghanistan - AF", "Ägypten - EG", "Ålandinseln - AX", "Albanien - AL", "Algerien - DZ", "Amerikanisch Samoa - AS", "Andorra - AD", "Angola - AO", "Anguilla - AI", "Antarktis - AQ", "Antigua und Barbuda - AG", "Äquatorialguinea - GQ", "Argentinien - AR", "Armenien - AM", "Aruba - AW", "Aserbaidschan - AZ", "Äthiopien - ET", "Australien - AU", "Bahamas - BS", "Bahrain - BH", "Bangladesch - BD", "Barbados - BB", "Belarus - BY", "Belgien - BE", "Belize - BZ", "Benin - BJ", "Bermuda - BM", "Bhutan - BT", "Bolivien - BO", "Bosnien und Herzegowina - BA", "Botswana - BW", "Bouvetinsel - BV", "Brasilien - BR", "Britisches Territorium im Indischen Ozean - IO", "Brunei - BN", "Bulgarien - BG", "Burkina Faso - BF", "Burundi - BI", "Chile - CL", "China - CN", "Cookinseln - CK", "Costa Rica - CR", "Curaçao - CW", "Dänemark - DK", "Demokratische Republik Kongo - CD", "Deutschland - DE", "Dominica - DM", "Dominikanische Republik - DO", "Dschibuti - DJ", "Ecuador - EC", "El Salvador - SV", "Elfenbeinküste - CI", "Eritrea - ER", "Estland - EE", "Falklandinseln - FK", "Färöer-Inseln - FO", "Fidschi - FJ", "Finnland - FI", "Frankreich - FR", "Französisch-Guayana - GF", "Französisch-Polynesien - PF", "Französische Süd- und Antarktisgebiete - TF", "Gabun - GA", "Gambia - GM", "Georgien - GE", "Ghana - GH", "Gibraltar - GI", "Grenada - GD", "Griechenland - GR", "Grönland - GL", "Guadeloupe - GP", "Guam - GU", "Guatemala - GT", "Guernsey - GG", "Guinea - GN", "Guinea-Bissau - GW", "Guyana - GY", "Haiti - HT", "Heard und McDonaldinseln - HM", "Honduras - HN", "Hongkong - HK", "Indien - IN", "Indonesien - ID", "Insel Man - IM", "Irak - IQ", "Iran - IR", "Irland - IE", "Island - IS", "Israel - IL", "Italien - IT", "Jamaika - JM", "Japan - JP", "Jemen - YE", "Jersey - JE", "Jordanien - JO", "Jungferninseln (UK) - VG", "Jungferninseln (US) - VI", "Kaimaninseln - KY", "Kambodscha - KH", "Kamerun - CM", "Kanada - CA", "Kap Verde - CV", "Kasachstan - KZ", "Katar - QA", "Kenia - KE", "Kirgisistan - KG", "Kiribati - KI", "Kokosinseln - CC", "Kolumbien - CO", "Komoren - KM", "Kongo - CG", "Kosovo - XK", "Kroatien - HR", "Kuba - CU", "Kuwait - KW", "Laos - LA", "Lesotho - LS", "Lettland - LV", "Libanon - LB", "Liberia - LR", "Libyen - LY", "Liechtenstein - LI", "Litauen - LT", "Luxemburg - LU", "Macau - MO", "Madagaskar - MG", "Malawi - MW", "Malaysia - MY", "Malediven - MV", "Mali - ML", "Malta - MT", "Marokko - MA", "Marshallinseln - MH", "Martinique - MQ", "Mauretanien - MR", "Mauritius - MU", "Mayotte - YT", "Mazedonien - MK", "Mexiko - MX", "Mikronesien - FM", "Moldawien - MD", "Monaco - MC", "Mongolei - MN", "Montenegro - ME", "Montserrat - MS", "Mosambik - MZ", "Myanmar - MM", "Namibia - NA", "Nauru - NR", "Nepal - NP", "Neukaledonien - NC", "Neuseeland - NZ", "Nicaragua - NI", "Niederlande - NL", "Niederländische Antillen - AN", "Niger - NE", "Nigeria - NG", "Niue - NU", "Nordkorea - KP", "Nördliche Marianen - MP", "Norfolkinsel - NF", "Norwegen - NO", "Oman - OM", "Österreich - AT", "Osttimor - TL", "Pakistan - PK", "Palästina - PS", "Palau - PW", "Panama - PA", "Papua-Neuguinea - PG", "Paraguay - PY", "Peru - PE", "Philippinen - PH", "Pitcairninseln - PN", "Polen - PL", "Portugal - PT", "Puerto Rico - PR", "Réunion - RE", "Ruanda - RW", "Rumänien - RO", "Russland - RU", "Salomonen - SB", "Sambia - ZM", "Samoa - WS", "San Marino - SM", "Sankt Bartholomäus - BL", "São Tomé und Príncipe - ST", "Saudi-Arabien - SA", "Schweden - SE", "Schweiz - CH", "Senegal - SN", "Serbien - RS", "Seychellen - SC", "Sierra Leone - SL", "Simbabwe - ZW", "Singapur - SG", "Sint Maarten - SX", "Slowakei - SK", "Slowenien - SI", "Somalia - SO", "Spanien - ES", "Sri Lanka - LK", "St. Helena - SH", "St. Kitts und Nevis - KN", "St. Lucia - LC", "St. Pierre und Miquelon - PM", "St. Vincent und die Grenadinen - VC", "Südafrika - ZA", "Sudan - SD", "Südgeorgien und die Südlichen Sandwichinseln - GS", "Südkorea - KR", "Südsudan - SS", "Suriname - SR", "Svalbard und Jan Mayen - SJ", "Swasiland - SZ", "Syrien - SY", "Tadschikistan - TJ", "Taiwan - TW", "Tansania - TZ", "Thailand - TH", "Togo - TG", "Tokelau - TK", "Tonga - TO", "Trinidad und Tobago - TT", "Tschad - TD", "Tschechien - CZ", "Tunesien - TN", "Türkei - TR", "Turkmenistan - TM", "Turks und Caicosinseln - TC", "Tuvalu - TV", "Uganda - UG", "Ukraine - UA", "Ungarn - HU", "Uruguay - UY", "Usbekistan - UZ", "Vanuatu - VU", "Vatikanstadt - VA", "Venezuela - VE", "Vereinigte Arabische Emirate - AE", "Vereinigte Staaten von Amerika - US", "Vereinigtes Königreich - GB", "Vietnam - VN", "Wallis und Futuna - WF", "Weihnachtsinsel - CX", "Westsahara - EH", "Zentralafrikanische Republik - CF", "Zypern - CY"})
        Me.txtFromCountry.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtFromCountry.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.txtFromCountry.Items.AddRange(New Object() {"Afghanistan - AF", "Ägypten - EG", "Ålandinseln - AX", "Albanien - AL", "Algerien - DZ", "Amerikanisch Samoa - AS", "Andorra - AD", "Angola - AO", "Anguilla - AI", "Antarktis - AQ", "Antigua und Barbuda - AG", "Äquatorialguinea - GQ", "Argentinien - AR", "Armenien - AM", "Aruba - AW", "Aserbaidschan - AZ", "Äthiopien - ET", "Australien - AU", "Bahamas - BS", "Bahrain - BH", "Bangladesch - BD", "Barbados - BB", "Belarus - BY", "Belgien - BE", "Belize - BZ", "Benin - BJ", "Bermuda - BM", "Bhutan - BT", "Bolivien - BO", "Bosnien und Herzegowina - BA", "Botswana - BW", "Bouvetinsel - BV", "Brasilien - BR", "Britisches Territorium im Indischen Ozean - IO", "Brunei - BN", "Bulgarien - BG", "Burkina Faso - BF", "Burundi - BI", "Chile - CL", "China - CN", "Cookinseln - CK", "Costa Rica - CR", "Curaçao - CW", "Dänemark - DK", "Demokratische Republik Kongo - CD", "Deutschland - DE", "Deutschland - DE", "Dominica - DM", "Dominikanische Republik - DO", "Dschibuti - DJ", "Ecuador - EC", "El Salvador - SV", "Elfenbeinküste - CI", "Eritrea - ER", "Estland - EE", "Falklandinseln - FK", "Färöer-Inseln - FO", "Fidschi - FJ", "Finnland - FI", "Frankreich - FR", "Französisch-Guayana - GF", "Französisch-Polynesien - PF", "Französische Süd- und Antarktisgebiete - TF", "Gabun - GA", "Gambia - GM", "Georgien - GE", "Ghana - GH", "Gibraltar - GI", "Grenada - GD", "Griechenland - GR", "Grönland - GL", "Guadeloupe - GP", "Guam - GU", "Guatemala - GT", "Guernsey - GG", "Guinea-Bissau - GW", "Guinea - GN", "Guyana - GY", "Haiti - HT", "Heard und McDonaldinseln - HM", "Honduras - HN", "Hongkong - HK", "Indien - IN", "Indonesien - ID", "Insel Man - IM", "Irak - IQ", "Iran - IR", "Irland - IE", "Island - IS", "Israel - IL", "Italien - IT", "Jamaika - JM", "Japan - JP", "Jemen - YE", "Jersey - JE", "Jordanien - JO", "Jungferninseln (UK) - VG", "Jungferninseln (US) - VI", "Kaimaninseln - KY", "Kambodscha - KH", "Kamerun - CM", "Kanada - CA", "Kap Verde - CV", "Kasachstan - KZ", "Katar - QA", "Kenia - KE", "Kirgisistan - KG", "Kiribati - KI", "Kokosinseln - CC", "Kolumbien - CO", "Komoren - KM", "Kongo - CG", "Kosovo - XK", "Kroatien - HR", "Kuba - CU", "Kuwait - KW", "Laos - LA", "Lesotho - LS", "Lettland - LV", "Libanon - LB", "Liberia - LR", "Libyen - LY", "Liechtenstein - LI", "Litauen - LT", "Luxemburg - LU", "Macau - MO", "Madagaskar - MG", "Malawi - MW", "Malaysia - MY", "Malediven - MV", "Mali - ML", "Malta - MT", "Marokko - MA", "Marshallinseln - MH", "Martinique - MQ", "Mauretanien - MR", "Mauritius - MU", "Mayotte - YT", "Mazedonien - MK", "Mexiko - MX", "Mikronesien - FM", "Moldawien - MD", "Monaco - MC", "Mongolei - MN", "Montenegro - ME", "Montserrat - MS", "Mosambik - MZ", "Myanmar - MM", "Namibia - NA", "Nauru - NR", "Nepal - NP", "Neukaledonien - NC", "Neuseeland - NZ", "Nicaragua - NI", "Niederlande - NL", "Niederländische Antillen - AN", "Niger - NE", "Nigeria - NG", "Niue - NU", "Nordkorea - KP", "Nördliche Marianen - MP", "Norfolkinsel - NF", "Norwegen - NO", "Oman - OM", "Österreich - AT", "Osttimor - TL", "Pakistan - PK", "Palästina - PS", "Palau - PW", "Panama - PA", "Papua-Neuguinea - PG", "Paraguay - PY", "Peru - PE", "Philippinen - PH", "Pitcairninseln - PN", "Polen - PL", "Portugal - PT", "Puerto Rico - PR", "Réunion - RE", "Ruanda - RW", "Rumänien - RO", "Russland - RU", "Salomonen - SB", "Sambia - ZM", "Samoa - WS", "San Marino - SM", "Sankt Bartholomäus - BL", "São Tomé und Príncipe - ST", "Saudi-Arabien - SA", "Schweden - SE", "Schweiz - CH", "Senegal - SN", "Serbien - RS", "Seychellen - SC", "Sierra Leone - SL", "Simbabwe - ZW", "Singapur - SG", "Sint Maarten - SX", "Slowakei - SK", "Slowenien - SI", "Somalia - SO", "Spanien - ES", "Sri Lanka - LK", "St. Helena - SH", "St. Kitts und Nevis - KN", "St. Lucia - LC", "St. Pierre und Miquelon - PM", "St. Vincent und die Grenadinen - VC", "Südafrika - ZA", "Sudan - SD", "Südgeorgien und die Südlichen Sandwichinseln - GS", "Südkorea - KR", "Südsudan - SS", "Suriname - SR", "Svalbard und Jan Mayen - SJ", "Swasiland - SZ", "Syrien - SY", "Tadschikistan - TJ", "Taiwan - TW", "Tansania - TZ", "Thailand - TH", "Togo - TG", "Tokelau - TK", "Tonga - TO", "Trinidad und Tobago - TT", "Tschad - TD", "Tschechien - CZ", "Tunesien - TN", "Türkei - TR", "Turkmenistan - TM", "Turks und Caicosinseln - TC", "Tuvalu - TV", "Uganda - UG", "Ukraine - UA", "Ungarn - HU", "Uruguay - UY", "Usbekistan - UZ", "Vanuatu - VU", "Vatikanstadt - VA", "Venezuela - VE", "Vereinigte Arabische Emirate - AE", "Vereinigte Staaten von Amerika - US", "Vereinigtes Königreich - GB", "Vietnam - VN", "Wallis und Futuna - WF", "Weihnachtsinsel - CX", "Westsahara - EH", "Zentralafrikanische Republik - CF", "Zypern - CY"})
        Me.txtFromCountry.Location = New System.Drawing.Point(105, 368)
        Me.txtFromCountry.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtFromCountry.Name = "txtFromCountry"
        Me.txtFromCountry.Size = New System.Drawing.Size(502, 28)
        Me.txtFromCountry.TabIndex = 72
        Me.txtFromCountry.Text = "Deutschland - DE"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(27, 414)
        Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(66, 20)
        Me.Label32.TabIndex = 71
        Me.Label32.Text = "Telefon:"
        '
        'txtFromPhone
        '
        Me.txtFromPhone.Location = New System.Drawing.Point(105, 409)
        Me.txtFromPhone.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtFromPhone.Name = "txtFromPhone"
        Me.txtFromPhone.Size = New System.Drawing.Size(504, 26)
        Me.txtFromPhone.TabIndex = 70
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(236, 332)
        Me.Label33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(52, 20)
        Me.Label33.TabIndex = 69
        Me.Label33.Text = "Staat:"
        '
        'txtFromState
        '
        Me.txtFromState.Location = New System.Drawing.Point(297, 328)
        Me.txtFromState.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtFromState.Name = "txtFromState"
        Me.txtFromState.Size = New System.Drawing.Size(310, 26)
        Me.txtFromState.TabIndex = 63
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(45, 372)
        Me.Label34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(49, 20)
        Me.Label34.TabIndex = 68
        Me.Label34.Text = "Land:"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(56, 332)
        Me.Label35.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(42, 20)
        Me.Label35.TabIndex = 67
        Me.Label35.Text = "PLZ:"
        '
        'txtFromZIP
        '
        Me.txtFromZIP.Location = New System.Drawing.Point(105, 328)
        Me.txtFromZIP.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtFromZIP.Name = "txtFromZIP"
        Me.txtFromZIP.Size = New System.Drawing.Size(122, 26)
        Me.txtFromZIP.TabIndex = 62
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(48, 292)
        Me.Label36.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(52, 20)
        Me.Label36.TabIndex = 66
        Me.Label36.Text = "Stadt:"
        '
        'txtFromCity
        '
        Me.txtFromCity.Location = New System.Drawing.Point(105, 288)
        Me.txtFromCity.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtFromCity.Name = "txtFromCity"
        Me.txtFromCity.Size = New System.Drawing.Size(504, 26)
        Me.txtFromCity.TabIndex = 60
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(8, 212)
        Me.Label37.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(93, 20)
        Me.Label37.TabIndex = 65
        Me.Label37.Text = "Zu Händen:"
        '
        'txtFromCareOf
        '
        Me.txtFromCareOf.Location = New System.Drawing.Point(105, 208)
        Me.txtFromCareOf.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtFromCareOf.Name = "txtFromCareOf"
        Me.txtFromCareOf.Size = New System.Drawing.Size(504, 26)
        Me.txtFromCareOf.TabIndex = 55
        '
        'txtFromStreetNo
        '
        Me.txtFromStreetNo.Location = New System.Drawing.Point(525, 248)
        Me.txtFromStreetNo.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtFromStreetNo.Name = "txtFromStreetNo"
        Me.txtFromStreetNo.Size = New System.Drawing.Size(84, 26)
        Me.txtFromStreetNo.TabIndex = 59
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(33, 252)
        Me.Label38.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(68, 20)
        Me.Label38.TabIndex = 61
        Me.Label38.Text = "Strasse:"
        '
        'txtFromStreet
        '
        Me.txtFromStreet.Location = New System.Drawing.Point(105, 248)
        Me.txtFromStreet.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtFromStreet.Name = "txtFromStreet"
        Me.txtFromStreet.Size = New System.Drawing.Size(409, 26)
        Me.txtFromStreet.TabIndex = 56
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(8, 172)
        Me.Label39.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(90, 20)
        Me.Label39.TabIndex = 58
        Me.Label39.Text = "Nachname:"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(22, 132)
        Me.Label40.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(78, 20)
        Me.Label40.TabIndex = 57
        Me.Label40.Text = "Vorname:"
        '
        'txtFromLastName
        '
        Me.txtFromLastName.Location = New System.Drawing.Point(105, 168)
        Me.txtFromLastName.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtFromLastName.Name = "txtFromLastName"
        Me.txtFromLastName.Size = New System.Drawing.Size(504, 26)
        Me.txtFromLastName.TabIndex = 54
        '
        'txtFromFirstName
        '
        Me.txtFromFirstName.Location = New System.Drawing.Point(105, 128)
        Me.txtFromFirstName.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtFromFirstName.Name = "txtFromFirstName"
        Me.txtFromFirstName.Size = New System.Drawing.Size(504, 26)
        Me.txtFromFirstName.TabIndex = 52
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(48, 92)
        Me.Label41.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(53, 20)
        Me.Label41.TabIndex = 53
        Me.Label41.Text = "Firma:"
        '
        'txtFromCompany
        '
        Me.txtFromCompany.Location = New System.Drawing.Point(105, 88)
        Me.txtFromCompany.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtFromCompany.Name = "txtFromCompany"
        Me.txtFromCompany.Size = New System.Drawing.Size(504, 26)
        Me.txtFromCompany.TabIndex = 51
        '
        'AdressBindingSource
        '
        Me.AdressBindingSource.DataMember = "Adress"
        Me.AdressBindingSource.DataSource = Me.BindingSourceAdresses
        '
        'BindingSourceAdresses
        '
        Me.BindingSourceAdresses.AllowNew = True
        Me.BindingSourceAdresses.DataSource = Me.DataSetAdresses
        Me.BindingSourceAdresses.Position = 0
        '
        'DataSetAdresses
        '
        Me.DataSetAdresses.DataSetName = "DataSetAdresses"
        Me.DataSetAdresses.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkUsePickupDate)
        Me.GroupBox1.Controls.Add(Me.datetimeLatest)
        Me.GroupBox1.Controls.Add(Me.datetimeEarliest)
        Me.GroupBox1.Controls.Add(Me.Label43)
        Me.GroupBox1.Controls.Add(Me.Label44)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 789)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox1.Size = New System.Drawing.Size(444, 117)
        Me.GroupBox1.TabIndex = 45
        Me.GroupBox1.TabStop = False
        '
        'chkUsePickupDate
        '
        Me.chkUsePickupDate.AutoSize = True
        Me.chkUsePickupDate.Location = New System.Drawing.Point(12, 0)
        Me.chkUsePickupDate.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkUsePickupDate.Name = "chkUsePickupDate"
        Me.chkUsePickupDate.Size = New System.Drawing.Size(235, 24)
        Me.chkUsePickupDate.TabIndex = 46
        Me.chkUsePickupDate.Text = "Pickup-Zeitpunkt übergeben"
        Me.chkUsePickupDate.UseVisualStyleBackColor = True
        '
        'datetimeLatest
        '
        Me.datetimeLatest.CustomFormat = "dd.MM.yyyy - HH:mm:ss"
        Me.datetimeLatest.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.datetimeLatest.Location = New System.Drawing.Point(122, 77)
        Me.datetimeLatest.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.datetimeLatest.Name = "datetimeLatest"
        Me.datetimeLatest.Size = New System.Drawing.Size(298, 26)
        Me.datetimeLatest.TabIndex = 35
        '
        'datetimeEarliest
        '
        Me.datetimeEarliest.CustomFormat = "dd.MM.yyyy - HH:mm:ss"
        Me.datetimeEarliest.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.datetimeEarliest.Location = New System.Drawing.Point(122, 29)
        Me.datetimeEarliest.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.datetimeEarliest.Name = "datetimeEarliest"
        Me.datetimeEarliest.Size = New System.Drawing.Size(298, 26)
        Me.datetimeEarliest.TabIndex = 34
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(20, 77)
        Me.Label43.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(95, 20)
        Me.Label43.TabIndex = 33
        Me.Label43.Text = "Spätestens:"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(20, 34)
        Me.Label44.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(94, 20)
        Me.Label44.TabIndex = 31
        Me.Label44.Text = "Frühestens:"
        '
        'cmdSaveAndCreate
        '
        Me.cmdSaveAndCreate.Location = New System.Drawing.Point(1057, 866)
        Me.cmdSaveAndCreate.Name = "cmdSaveAndCreate"
        Me.cmdSaveAndCreate.Size = New System.Drawing.Size(172, 38)
        Me.cmdSaveAndCreate.TabIndex = 81
        Me.cmdSaveAndCreate.Text = "Label direkt &erstellen"
        Me.cmdSaveAndCreate.UseVisualStyleBackColor = True
        '
        'txtCustomAPIKey
        '
        Me.txtCustomAPIKey.FormattingEnabled = True
        Me.txtCustomAPIKey.Location = New System.Drawing.Point(507, 815)
        Me.txtCustomAPIKey.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCustomAPIKey.Name = "txtCustomAPIKey"
        Me.txtCustomAPIKey.Size = New System.Drawing.Size(943, 28)
        Me.txtCustomAPIKey.Sorted = True
        Me.txtCustomAPIKey.TabIndex = 83
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(502, 794)
        Me.Label49.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(343, 20)
        Me.Label49.TabIndex = 82
        Me.Label49.Text = "Sendungsspezifischer API-Schlüssel Shipcloud"
        '
        'cmdScanbutton
        '
        Me.cmdScanbutton.Location = New System.Drawing.Point(879, 865)
        Me.cmdScanbutton.Name = "cmdScanbutton"
        Me.cmdScanbutton.Size = New System.Drawing.Size(172, 38)
        Me.cmdScanbutton.TabIndex = 84
        Me.cmdScanbutton.Text = "Scanbutton"
        Me.cmdScanbutton.UseVisualStyleBackColor = True
        Me.cmdScanbutton.Visible = False
        '
        'frmEdit
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(1473, 925)
        Me.Controls.Add(Me.cmdScanbutton)
        Me.Controls.Add(Me.txtCustomAPIKey)
        Me.Controls.Add(Me.Label49)
        Me.Controls.Add(Me.cmdSaveAndCreate)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.grpShipcloudError)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Paketdaten)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Sendung bearbeiten"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Paketdaten.ResumeLayout(False)
        Me.Paketdaten.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.grdAdressen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpShipcloudError.ResumeLayout(False)
        Me.grpShipcloudError.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.tabTo.ResumeLayout(False)
        Me.tabTo.PerformLayout()
        Me.tabFrom.ResumeLayout(False)
        Me.tabFrom.PerformLayout()
        CType(Me.AdressBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingSourceAdresses, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSetAdresses, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
