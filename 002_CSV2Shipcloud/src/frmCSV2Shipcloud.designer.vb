Partial Class frmCSV2Shipcloud
    Inherits System.Windows.Forms.Form

    'HINWEIS: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCSV2Shipcloud))
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lblStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.TimerScandir = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdStartWorker = New System.Windows.Forms.ToolStripButton()
        Me.cmdStopWorker = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdNewShipping = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdCreateLabel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdPickupRequest = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdPrintEinlieferungliste = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdDeleteAll = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdCancelShippings = New System.Windows.Forms.ToolStripButton()
        Me.tabTabmain = New System.Windows.Forms.TabControl()
        Me.tabLabel = New System.Windows.Forms.TabPage()
        Me.grdLabels = New System.Windows.Forms.DataGridView()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Adress_Quality = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label_Created = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ShipcloudError = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Date_Created = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Carrier = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Service = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tracking_Number = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.Reference_Number = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.To_First_Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.To_Last_Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.To_Company = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.To_Care_Of = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.To_Street = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.To_Street_no = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.To_City = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.To_ZIP_Code = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.To_State = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.To_Country = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Package_Width = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Package_Height = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Package_Length = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Package_Weight = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Notification_Email = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.To_Phone = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Package_Declared_Value_Amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Package_Declared_Value_Currency = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Price = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Shipcloud_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tracking_URL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label_Path = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.additional_services_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.additional_services_properties_amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.package_type = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.From_Company = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.From_First_Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.From_Last_Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.From_Care_Of = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.From_Street = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.From_Street_no = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.From_City = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.From_ZIP_Code = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.From_State = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.From_Country = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.From_Phone = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ShippingsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DataSetShippings = New CSV2Shipcloud.DataSetShippings()
        Me.tabProtokoll = New System.Windows.Forms.TabPage()
        Me.lstBoxLog = New System.Windows.Forms.DataGridView()
        Me.colDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLevel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tabKonfiguration = New System.Windows.Forms.TabPage()
        Me.tabControlKonfiguration = New System.Windows.Forms.TabControl()
        Me.tabKonfigurationGrundeinstellungen = New System.Windows.Forms.TabPage()
        Me.gbAdressprüfung = New System.Windows.Forms.GroupBox()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.txtGeocodingAPIKey = New System.Windows.Forms.TextBox()
        Me.chkAutoAdressCheck = New System.Windows.Forms.CheckBox()
        Me.GroupBoxLicense = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cmdCheckLic = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtLicense = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtComputerID = New System.Windows.Forms.TextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbMinQuality = New System.Windows.Forms.ComboBox()
        Me.rdiLabelerstellungManual2 = New System.Windows.Forms.RadioButton()
        Me.rdiLabelerstellungIgnore0 = New System.Windows.Forms.RadioButton()
        Me.chkTrimValues = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmdEditAPIKeys = New System.Windows.Forms.Button()
        Me.txtAPIKey = New System.Windows.Forms.ComboBox()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lstCarrier = New System.Windows.Forms.ListView()
        Me.ColumnName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnBezeichnung = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cmdCheckApi = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkHoldOnError = New System.Windows.Forms.CheckBox()
        Me.chkAutostart = New System.Windows.Forms.CheckBox()
        Me.cmdArbeitsverzeichnis = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtArbeitsverzeichnis = New System.Windows.Forms.TextBox()
        Me.cmdInput = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtInput = New System.Windows.Forms.TextBox()
        Me.tabKonfigurationVerarbeitungsoptionen = New System.Windows.Forms.TabPage()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtOwnScriptBeforeImport = New System.Windows.Forms.TextBox()
        Me.chkOwnScriptBeforeImport = New System.Windows.Forms.CheckBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.chkAskAlways = New System.Windows.Forms.RadioButton()
        Me.chkAskIfEmpty = New System.Windows.Forms.RadioButton()
        Me.chkAskNever = New System.Windows.Forms.RadioButton()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtTimeoutOwnScript = New System.Windows.Forms.TextBox()
        Me.rdiOwnScriptSync = New System.Windows.Forms.RadioButton()
        Me.rdiOwnScriptAsync = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtOwnScriptParam = New System.Windows.Forms.TextBox()
        Me.chkOwnScript = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtOwnScriptProgram = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.grpDruckoptionen = New System.Windows.Forms.GroupBox()
        Me.chkAutodruck = New System.Windows.Forms.CheckBox()
        Me.txtDruckCustom = New System.Windows.Forms.TextBox()
        Me.rdiDruckCustom = New System.Windows.Forms.RadioButton()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.cmbPrintOption = New System.Windows.Forms.ComboBox()
        Me.lblAusgabeoption = New System.Windows.Forms.Label()
        Me.lstPrinters = New System.Windows.Forms.ComboBox()
        Me.rdiDruckerwahl = New System.Windows.Forms.RadioButton()
        Me.rdiDruckdialog = New System.Windows.Forms.RadioButton()
        Me.rdiDruckDefault = New System.Windows.Forms.RadioButton()
        Me.grpVerarbeitungsoptionen = New System.Windows.Forms.GroupBox()
        Me.txtStreetNumberRegexp = New System.Windows.Forms.TextBox()
        Me.chkStreetNumberAuto = New System.Windows.Forms.CheckBox()
        Me.chkUseDefaultFrom = New System.Windows.Forms.CheckBox()
        Me.chkPackstationAuto = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtMailFilter = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtScanInterval = New System.Windows.Forms.TextBox()
        Me.chkAutoOpen = New System.Windows.Forms.CheckBox()
        Me.tabKonfigurationCSV = New System.Windows.Forms.TabPage()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.cmboCSVOutKodierung = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cmdOutput = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtOutput = New System.Windows.Forms.TextBox()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtCSVOutFormat = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtCSVOutHeader = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtCSVOutFilename = New System.Windows.Forms.TextBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.cmboCSVImpKodierung = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtCSVInHeader = New System.Windows.Forms.TextBox()
        Me.grdInputCSV = New System.Windows.Forms.DataGridView()
        Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCSVName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chkUseMappingFile = New System.Windows.Forms.CheckBox()
        Me.cmdSelectMapping = New System.Windows.Forms.Button()
        Me.txtMappingfile = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtValueSeparatorCSVIn = New System.Windows.Forms.TextBox()
        Me.TimerProgress = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.DateiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlleEinträgeLöschenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.BeendenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HilfeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuChangelog = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProtokollÖffnenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShipcloudÖffnenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NeueVersionInstallierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ÜberCSV2ShipcloudToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TimerUpdateCheck = New System.Windows.Forms.Timer(Me.components)
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.cmdOpenRefScan = New System.Windows.Forms.Button()
        Me.chkScanmode = New System.Windows.Forms.CheckBox()
        Me.txtReferenznummer = New System.Windows.Forms.TextBox()
        Me.lblInfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.tabTabmain.SuspendLayout()
        Me.tabLabel.SuspendLayout()
        CType(Me.grdLabels, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShippingsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSetShippings, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabProtokoll.SuspendLayout()
        CType(Me.lstBoxLog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabKonfiguration.SuspendLayout()
        Me.tabControlKonfiguration.SuspendLayout()
        Me.tabKonfigurationGrundeinstellungen.SuspendLayout()
        Me.gbAdressprüfung.SuspendLayout()
        Me.GroupBoxLicense.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tabKonfigurationVerarbeitungsoptionen.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.grpDruckoptionen.SuspendLayout()
        Me.grpVerarbeitungsoptionen.SuspendLayout()
        Me.tabKonfigurationCSV.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.grdInputCSV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblStatus, Me.ToolStripProgressBar1, Me.lblInfo})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 1046)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(2, 0, 21, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(1488, 31)
        Me.StatusStrip1.TabIndex = 4
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lblStatus
        '
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(143, 26)
        Me.lblStatus.Text = "Status: Gestoppt"
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Enabled = False
        Me.ToolStripProgressBar1.MarqueeAnimationSpeed = 30
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(450, 25)
        Me.ToolStripProgressBar1.Step = 1
        '
        'TimerScandir
        '
        Me.TimerScandir.Interval = 5000
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdStartWorker, Me.cmdStopWorker, Me.ToolStripSeparator1, Me.cmdNewShipping, Me.ToolStripSeparator5, Me.cmdCreateLabel, Me.ToolStripSeparator3, Me.cmdPrint, Me.ToolStripSeparator2, Me.cmdPickupRequest, Me.ToolStripSeparator8, Me.cmdPrintEinlieferungliste, Me.ToolStripSeparator4, Me.cmdDelete, Me.ToolStripSeparator6, Me.cmdDeleteAll, Me.ToolStripSeparator7, Me.cmdCancelShippings})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 35)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.ToolStrip1.Size = New System.Drawing.Size(1488, 32)
        Me.ToolStrip1.TabIndex = 8
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'cmdStartWorker
        '
        Me.cmdStartWorker.Image = CType(resources.GetObject("cmdStartWorker.Image"), System.Drawing.Image)
        Me.cmdStartWorker.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdStartWorker.Name = "cmdStartWorker"
        Me.cmdStartWorker.Size = New System.Drawing.Size(200, 29)
        Me.cmdStartWorker.Text = "Verarbeitung starten"
        '
        'cmdStopWorker
        '
        Me.cmdStopWorker.Image = CType(resources.GetObject("cmdStopWorker.Image"), System.Drawing.Image)
        Me.cmdStopWorker.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdStopWorker.Name = "cmdStopWorker"
        Me.cmdStopWorker.Size = New System.Drawing.Size(212, 29)
        Me.cmdStopWorker.Text = "Verarbeitung stoppen"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 32)
        '
        'cmdNewShipping
        '
        Me.cmdNewShipping.Image = CType(resources.GetObject("cmdNewShipping.Image"), System.Drawing.Image)
        Me.cmdNewShipping.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdNewShipping.Name = "cmdNewShipping"
        Me.cmdNewShipping.Size = New System.Drawing.Size(157, 29)
        Me.cmdNewShipping.Text = "Neue Sendung"
        Me.cmdNewShipping.ToolTipText = "Neue Sendung ohne CSV anlegen"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 32)
        '
        'cmdCreateLabel
        '
        Me.cmdCreateLabel.Image = CType(resources.GetObject("cmdCreateLabel.Image"), System.Drawing.Image)
        Me.cmdCreateLabel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdCreateLabel.Name = "cmdCreateLabel"
        Me.cmdCreateLabel.Size = New System.Drawing.Size(158, 29)
        Me.cmdCreateLabel.Text = "Label erzeugen"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 32)
        '
        'cmdPrint
        '
        Me.cmdPrint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrint.Image = CType(resources.GetObject("cmdPrint.Image"), System.Drawing.Image)
        Me.cmdPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(149, 29)
        Me.cmdPrint.Text = "Label drucken"
        Me.cmdPrint.ToolTipText = "Druckt die gewählten Labels mit den konfigurierten Optionen"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 32)
        '
        'cmdPickupRequest
        '
        Me.cmdPickupRequest.Image = CType(resources.GetObject("cmdPickupRequest.Image"), System.Drawing.Image)
        Me.cmdPickupRequest.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPickupRequest.Name = "cmdPickupRequest"
        Me.cmdPickupRequest.Size = New System.Drawing.Size(215, 29)
        Me.cmdPickupRequest.Text = "Abholung veranlassen"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 32)
        '
        'cmdPrintEinlieferungliste
        '
        Me.cmdPrintEinlieferungliste.Image = CType(resources.GetObject("cmdPrintEinlieferungliste.Image"), System.Drawing.Image)
        Me.cmdPrintEinlieferungliste.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPrintEinlieferungliste.Name = "cmdPrintEinlieferungliste"
        Me.cmdPrintEinlieferungliste.Size = New System.Drawing.Size(239, 29)
        Me.cmdPrintEinlieferungliste.Text = "Einlieferungsliste drucken"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 32)
        '
        'cmdDelete
        '
        Me.cmdDelete.Image = CType(resources.GetObject("cmdDelete.Image"), System.Drawing.Image)
        Me.cmdDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(169, 29)
        Me.cmdDelete.Text = "Einträge löschen"
        Me.cmdDelete.ToolTipText = "Löscht die markierten Einträge aus der Tabelle und optional auch die heruntergela" & _
    "denen Label"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'cmdDeleteAll
        '
        Me.cmdDeleteAll.Image = CType(resources.GetObject("cmdDeleteAll.Image"), System.Drawing.Image)
        Me.cmdDeleteAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDeleteAll.Name = "cmdDeleteAll"
        Me.cmdDeleteAll.Size = New System.Drawing.Size(127, 29)
        Me.cmdDeleteAll.Text = "Liste leeren"
        Me.cmdDeleteAll.ToolTipText = "Löscht alle Sendungen aus der Liste, aber keine heruntergeladenen Labels"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'cmdCancelShippings
        '
        Me.cmdCancelShippings.Image = CType(resources.GetObject("cmdCancelShippings.Image"), System.Drawing.Image)
        Me.cmdCancelShippings.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdCancelShippings.Name = "cmdCancelShippings"
        Me.cmdCancelShippings.Size = New System.Drawing.Size(165, 29)
        Me.cmdCancelShippings.Text = "Label stornieren"
        Me.cmdCancelShippings.ToolTipText = "Versucht das Label bei Shipcloud zu stornieren"
        '
        'tabTabmain
        '
        Me.tabTabmain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabTabmain.Controls.Add(Me.tabLabel)
        Me.tabTabmain.Controls.Add(Me.tabProtokoll)
        Me.tabTabmain.Controls.Add(Me.tabKonfiguration)
        Me.tabTabmain.Location = New System.Drawing.Point(6, 72)
        Me.tabTabmain.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tabTabmain.Name = "tabTabmain"
        Me.tabTabmain.SelectedIndex = 0
        Me.tabTabmain.Size = New System.Drawing.Size(1478, 917)
        Me.tabTabmain.TabIndex = 9
        '
        'tabLabel
        '
        Me.tabLabel.Controls.Add(Me.grdLabels)
        Me.tabLabel.Location = New System.Drawing.Point(4, 29)
        Me.tabLabel.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tabLabel.Name = "tabLabel"
        Me.tabLabel.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tabLabel.Size = New System.Drawing.Size(1470, 884)
        Me.tabLabel.TabIndex = 0
        Me.tabLabel.Text = "Verarbeitete Label"
        Me.tabLabel.UseVisualStyleBackColor = True
        '
        'grdLabels
        '
        Me.grdLabels.AllowUserToAddRows = False
        Me.grdLabels.AllowUserToDeleteRows = False
        Me.grdLabels.AllowUserToOrderColumns = True
        Me.grdLabels.AllowUserToResizeRows = False
        Me.grdLabels.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdLabels.AutoGenerateColumns = False
        Me.grdLabels.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdLabels.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.Adress_Quality, Me.Label_Created, Me.ShipcloudError, Me.Date_Created, Me.Carrier, Me.Service, Me.Tracking_Number, Me.Reference_Number, Me.To_First_Name, Me.To_Last_Name, Me.To_Company, Me.To_Care_Of, Me.To_Street, Me.To_Street_no, Me.To_City, Me.To_ZIP_Code, Me.To_State, Me.To_Country, Me.Package_Width, Me.Package_Height, Me.Package_Length, Me.Package_Weight, Me.Notification_Email, Me.To_Phone, Me.Package_Declared_Value_Amount, Me.Package_Declared_Value_Currency, Me.Price, Me.Shipcloud_ID, Me.Tracking_URL, Me.Label_Path, Me.additional_services_name, Me.additional_services_properties_amount, Me.package_type, Me.From_Company, Me.From_First_Name, Me.From_Last_Name, Me.From_Care_Of, Me.From_Street, Me.From_Street_no, Me.From_City, Me.From_ZIP_Code, Me.From_State, Me.From_Country, Me.From_Phone})
        Me.grdLabels.DataSource = Me.ShippingsBindingSource
        Me.grdLabels.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.grdLabels.Location = New System.Drawing.Point(0, 0)
        Me.grdLabels.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.grdLabels.Name = "grdLabels"
        Me.grdLabels.RowHeadersVisible = False
        Me.grdLabels.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdLabels.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdLabels.ShowEditingIcon = False
        Me.grdLabels.ShowRowErrors = False
        Me.grdLabels.Size = New System.Drawing.Size(1466, 874)
        Me.grdLabels.TabIndex = 6
        Me.grdLabels.VirtualMode = True
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.Visible = False
        Me.ID.Width = 24
        '
        'Adress_Quality
        '
        Me.Adress_Quality.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Adress_Quality.DataPropertyName = "Adress_Quality"
        Me.Adress_Quality.HeaderText = " "
        Me.Adress_Quality.Name = "Adress_Quality"
        Me.Adress_Quality.ReadOnly = True
        Me.Adress_Quality.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Adress_Quality.ToolTipText = "Qualität der Adresse nach Prüfung"
        Me.Adress_Quality.Width = 13
        '
        'Label_Created
        '
        Me.Label_Created.DataPropertyName = "Label_Created"
        Me.Label_Created.HeaderText = "Lbl erst."
        Me.Label_Created.Name = "Label_Created"
        Me.Label_Created.ReadOnly = True
        Me.Label_Created.ToolTipText = "Kostenpflichtiges Label wurde erstellt und heruntergeladen"
        Me.Label_Created.Width = 40
        '
        'ShipcloudError
        '
        Me.ShipcloudError.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ShipcloudError.DataPropertyName = "ShipcloudError"
        Me.ShipcloudError.HeaderText = "Err"
        Me.ShipcloudError.Name = "ShipcloudError"
        Me.ShipcloudError.ReadOnly = True
        Me.ShipcloudError.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ShipcloudError.Width = 30
        '
        'Date_Created
        '
        Me.Date_Created.DataPropertyName = "Label_Created_Date"
        Me.Date_Created.HeaderText = "Datum erstellt"
        Me.Date_Created.Name = "Date_Created"
        Me.Date_Created.ReadOnly = True
        Me.Date_Created.Width = 93
        '
        'Carrier
        '
        Me.Carrier.DataPropertyName = "Carrier"
        Me.Carrier.HeaderText = "Carrier"
        Me.Carrier.Name = "Carrier"
        Me.Carrier.ReadOnly = True
        Me.Carrier.Width = 45
        '
        'Service
        '
        Me.Service.DataPropertyName = "Service"
        Me.Service.HeaderText = "Service"
        Me.Service.Name = "Service"
        Me.Service.ReadOnly = True
        Me.Service.Visible = False
        '
        'Tracking_Number
        '
        Me.Tracking_Number.DataPropertyName = "Tracking_Number"
        Me.Tracking_Number.HeaderText = "Tracking Nummer"
        Me.Tracking_Number.Name = "Tracking_Number"
        Me.Tracking_Number.ReadOnly = True
        Me.Tracking_Number.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Tracking_Number.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Tracking_Number.Width = 60
        '
        'Reference_Number
        '
        Me.Reference_Number.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Reference_Number.DataPropertyName = "Reference_Number"
        Me.Reference_Number.HeaderText = "Referenz"
        Me.Reference_Number.Name = "Reference_Number"
        Me.Reference_Number.ReadOnly = True
        Me.Reference_Number.Width = 111
        '
        'To_First_Name
        '
        Me.To_First_Name.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.To_First_Name.DataPropertyName = "To_First_Name"
        Me.To_First_Name.HeaderText = "Vorname"
        Me.To_First_Name.Name = "To_First_Name"
        Me.To_First_Name.ReadOnly = True
        Me.To_First_Name.Width = 110
        '
        'To_Last_Name
        '
        Me.To_Last_Name.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.To_Last_Name.DataPropertyName = "To_Last_Name"
        Me.To_Last_Name.HeaderText = "Nachname"
        Me.To_Last_Name.Name = "To_Last_Name"
        Me.To_Last_Name.ReadOnly = True
        Me.To_Last_Name.Width = 122
        '
        'To_Company
        '
        Me.To_Company.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.To_Company.DataPropertyName = "To_Company"
        Me.To_Company.HeaderText = "Firma"
        Me.To_Company.Name = "To_Company"
        Me.To_Company.ReadOnly = True
        Me.To_Company.Width = 85
        '
        'To_Care_Of
        '
        Me.To_Care_Of.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.To_Care_Of.DataPropertyName = "To_Care_Of"
        Me.To_Care_Of.HeaderText = "Zu Händen"
        Me.To_Care_Of.Name = "To_Care_Of"
        Me.To_Care_Of.ReadOnly = True
        Me.To_Care_Of.Width = 116
        '
        'To_Street
        '
        Me.To_Street.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.To_Street.DataPropertyName = "To_Street"
        Me.To_Street.HeaderText = "Strasse"
        Me.To_Street.Name = "To_Street"
        Me.To_Street.ReadOnly = True
        '
        'To_Street_no
        '
        Me.To_Street_no.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.To_Street_no.DataPropertyName = "To_Street_no"
        Me.To_Street_no.HeaderText = "Nr."
        Me.To_Street_no.Name = "To_Street_no"
        Me.To_Street_no.ReadOnly = True
        Me.To_Street_no.Width = 65
        '
        'To_City
        '
        Me.To_City.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.To_City.DataPropertyName = "To_City"
        Me.To_City.HeaderText = "Stadt"
        Me.To_City.Name = "To_City"
        Me.To_City.ReadOnly = True
        Me.To_City.Width = 84
        '
        'To_ZIP_Code
        '
        Me.To_ZIP_Code.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.To_ZIP_Code.DataPropertyName = "To_ZIP_Code"
        Me.To_ZIP_Code.HeaderText = "PLZ"
        Me.To_ZIP_Code.Name = "To_ZIP_Code"
        Me.To_ZIP_Code.ReadOnly = True
        Me.To_ZIP_Code.Width = 74
        '
        'To_State
        '
        Me.To_State.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.To_State.DataPropertyName = "To_State"
        Me.To_State.HeaderText = "Bundesland"
        Me.To_State.Name = "To_State"
        Me.To_State.ReadOnly = True
        Me.To_State.Visible = False
        '
        'To_Country
        '
        Me.To_Country.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.To_Country.DataPropertyName = "To_Country"
        Me.To_Country.HeaderText = "Land"
        Me.To_Country.Name = "To_Country"
        Me.To_Country.ReadOnly = True
        Me.To_Country.Width = 81
        '
        'Package_Width
        '
        Me.Package_Width.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Package_Width.DataPropertyName = "Package_Width"
        Me.Package_Width.HeaderText = "Breite"
        Me.Package_Width.Name = "Package_Width"
        Me.Package_Width.Width = 87
        '
        'Package_Height
        '
        Me.Package_Height.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Package_Height.DataPropertyName = "Package_Height"
        Me.Package_Height.HeaderText = "Höhe"
        Me.Package_Height.Name = "Package_Height"
        Me.Package_Height.Width = 84
        '
        'Package_Length
        '
        Me.Package_Length.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Package_Length.DataPropertyName = "Package_Length"
        Me.Package_Length.HeaderText = "Länge"
        Me.Package_Length.Name = "Package_Length"
        Me.Package_Length.Width = 90
        '
        'Package_Weight
        '
        Me.Package_Weight.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Package_Weight.DataPropertyName = "Package_Weight"
        Me.Package_Weight.HeaderText = "Gewicht"
        Me.Package_Weight.Name = "Package_Weight"
        Me.Package_Weight.Width = 103
        '
        'Notification_Email
        '
        Me.Notification_Email.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Notification_Email.DataPropertyName = "Notification_Email"
        Me.Notification_Email.HeaderText = "Email"
        Me.Notification_Email.Name = "Notification_Email"
        Me.Notification_Email.ReadOnly = True
        Me.Notification_Email.Width = 84
        '
        'To_Phone
        '
        Me.To_Phone.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.To_Phone.DataPropertyName = "To_Phone"
        Me.To_Phone.HeaderText = "Tel."
        Me.To_Phone.Name = "To_Phone"
        Me.To_Phone.ReadOnly = True
        Me.To_Phone.Width = 70
        '
        'Package_Declared_Value_Amount
        '
        Me.Package_Declared_Value_Amount.DataPropertyName = "Package_Declared_Value_Amount"
        Me.Package_Declared_Value_Amount.HeaderText = "Wert"
        Me.Package_Declared_Value_Amount.Name = "Package_Declared_Value_Amount"
        Me.Package_Declared_Value_Amount.ReadOnly = True
        Me.Package_Declared_Value_Amount.Width = 50
        '
        'Package_Declared_Value_Currency
        '
        Me.Package_Declared_Value_Currency.DataPropertyName = "Package_Declared_Value_Currency"
        Me.Package_Declared_Value_Currency.HeaderText = "Einheit"
        Me.Package_Declared_Value_Currency.Name = "Package_Declared_Value_Currency"
        Me.Package_Declared_Value_Currency.ReadOnly = True
        Me.Package_Declared_Value_Currency.Width = 50
        '
        'Price
        '
        Me.Price.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Price.DataPropertyName = "Price"
        Me.Price.HeaderText = "Preis"
        Me.Price.Name = "Price"
        Me.Price.ReadOnly = True
        Me.Price.Width = 80
        '
        'Shipcloud_ID
        '
        Me.Shipcloud_ID.DataPropertyName = "Shipcloud_ID"
        Me.Shipcloud_ID.HeaderText = "Shipcloud_ID"
        Me.Shipcloud_ID.Name = "Shipcloud_ID"
        Me.Shipcloud_ID.ReadOnly = True
        Me.Shipcloud_ID.Visible = False
        Me.Shipcloud_ID.Width = 96
        '
        'Tracking_URL
        '
        Me.Tracking_URL.DataPropertyName = "Tracking_URL"
        Me.Tracking_URL.HeaderText = "Tracking_URL"
        Me.Tracking_URL.Name = "Tracking_URL"
        Me.Tracking_URL.ReadOnly = True
        Me.Tracking_URL.Visible = False
        Me.Tracking_URL.Width = 102
        '
        'Label_Path
        '
        Me.Label_Path.DataPropertyName = "Label_Path"
        Me.Label_Path.HeaderText = "Label_Path"
        Me.Label_Path.Name = "Label_Path"
        Me.Label_Path.ReadOnly = True
        Me.Label_Path.Visible = False
        Me.Label_Path.Width = 86
        '
        'additional_services_name
        '
        Me.additional_services_name.DataPropertyName = "additional_services_name"
        Me.additional_services_name.HeaderText = "Zusatzservice"
        Me.additional_services_name.Name = "additional_services_name"
        Me.additional_services_name.ReadOnly = True
        '
        'additional_services_properties_amount
        '
        Me.additional_services_properties_amount.DataPropertyName = "additional_services_properties_amount"
        Me.additional_services_properties_amount.HeaderText = "NN Betrag"
        Me.additional_services_properties_amount.Name = "additional_services_properties_amount"
        Me.additional_services_properties_amount.ReadOnly = True
        '
        'package_type
        '
        Me.package_type.DataPropertyName = "package_type"
        Me.package_type.HeaderText = "package_type"
        Me.package_type.Name = "package_type"
        Me.package_type.ReadOnly = True
        Me.package_type.Visible = False
        '
        'From_Company
        '
        Me.From_Company.DataPropertyName = "From_Company"
        Me.From_Company.HeaderText = "From_Company"
        Me.From_Company.Name = "From_Company"
        Me.From_Company.Visible = False
        '
        'From_First_Name
        '
        Me.From_First_Name.DataPropertyName = "From_First_Name"
        Me.From_First_Name.HeaderText = "From_First_Name"
        Me.From_First_Name.Name = "From_First_Name"
        Me.From_First_Name.Visible = False
        '
        'From_Last_Name
        '
        Me.From_Last_Name.DataPropertyName = "From_Last_Name"
        Me.From_Last_Name.HeaderText = "From_Last_Name"
        Me.From_Last_Name.Name = "From_Last_Name"
        Me.From_Last_Name.Visible = False
        '
        'From_Care_Of
        '
        Me.From_Care_Of.DataPropertyName = "From_Care_Of"
        Me.From_Care_Of.HeaderText = "From_Care_Of"
        Me.From_Care_Of.Name = "From_Care_Of"
        Me.From_Care_Of.Visible = False
        '
        'From_Street
        '
        Me.From_Street.DataPropertyName = "From_Street"
        Me.From_Street.HeaderText = "From_Street"
        Me.From_Street.Name = "From_Street"
        Me.From_Street.Visible = False
        '
        'From_Street_no
        '
        Me.From_Street_no.DataPropertyName = "From_Street_no"
        Me.From_Street_no.HeaderText = "From_Street_no"
        Me.From_Street_no.Name = "From_Street_no"
        Me.From_Street_no.Visible = False
        '
        'From_City
        '
        Me.From_City.DataPropertyName = "From_City"
        Me.From_City.HeaderText = "From_City"
        Me.From_City.Name = "From_City"
        Me.From_City.Visible = False
        '
        'From_ZIP_Code
        '
        Me.From_ZIP_Code.DataPropertyName = "From_ZIP_Code"
        Me.From_ZIP_Code.HeaderText = "From_ZIP_Code"
        Me.From_ZIP_Code.Name = "From_ZIP_Code"
        Me.From_ZIP_Code.Visible = False
        '
        'From_State
        '
        Me.From_State.DataPropertyName = "From_State"
        Me.From_State.HeaderText = "From_State"
        Me.From_State.Name = "From_State"
        Me.From_State.Visible = False
        '
        'From_Country
        '
        Me.From_Country.DataPropertyName = "From_Country"
        Me.From_Country.HeaderText = "From_Country"
        Me.From_Country.Name = "From_Country"
        Me.From_Country.Visible = False
        '
        'From_Phone
        '
        Me.From_Phone.DataPropertyName = "From_Phone"
        Me.From_Phone.HeaderText = "From_Phone"
        Me.From_Phone.Name = "From_Phone"
        Me.From_Phone.Visible = False
        '
        'ShippingsBindingSource
        '
        Me.ShippingsBindingSource.DataMember = "Shippings"
        Me.ShippingsBindingSource.DataSource = Me.DataSetShippings
        '
        'DataSetShippings
        '
        Me.DataSetShippings.DataSetName = "DataSetShippings"
        Me.DataSetShippings.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'tabProtokoll
        '
        Me.tabProtokoll.Controls.Add(Me.lstBoxLog)
        Me.tabProtokoll.Location = New System.Drawing.Point(4, 29)
        Me.tabProtokoll.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tabProtokoll.Name = "tabProtokoll"
        Me.tabProtokoll.Size = New System.Drawing.Size(1470, 884)
        Me.tabProtokoll.TabIndex = 2
        Me.tabProtokoll.Text = "Protokoll"
        Me.tabProtokoll.UseVisualStyleBackColor = True
        '
        'lstBoxLog
        '
        Me.lstBoxLog.AllowUserToAddRows = False
        Me.lstBoxLog.AllowUserToDeleteRows = False
        Me.lstBoxLog.AllowUserToResizeRows = False
        Me.lstBoxLog.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstBoxLog.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.lstBoxLog.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colDate, Me.colLevel, Me.colText})
        Me.lstBoxLog.Location = New System.Drawing.Point(0, 0)
        Me.lstBoxLog.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.lstBoxLog.MultiSelect = False
        Me.lstBoxLog.Name = "lstBoxLog"
        Me.lstBoxLog.RowHeadersVisible = False
        Me.lstBoxLog.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.lstBoxLog.ShowCellErrors = False
        Me.lstBoxLog.ShowCellToolTips = False
        Me.lstBoxLog.ShowEditingIcon = False
        Me.lstBoxLog.ShowRowErrors = False
        Me.lstBoxLog.Size = New System.Drawing.Size(1756, 839)
        Me.lstBoxLog.TabIndex = 0
        '
        'colDate
        '
        Me.colDate.Frozen = True
        Me.colDate.HeaderText = "Zeit"
        Me.colDate.Name = "colDate"
        Me.colDate.ReadOnly = True
        Me.colDate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colDate.Width = 150
        '
        'colLevel
        '
        Me.colLevel.Frozen = True
        Me.colLevel.HeaderText = "Stufe"
        Me.colLevel.Name = "colLevel"
        Me.colLevel.ReadOnly = True
        Me.colLevel.Width = 70
        '
        'colText
        '
        Me.colText.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colText.HeaderText = "Text"
        Me.colText.Name = "colText"
        Me.colText.ReadOnly = True
        Me.colText.Width = 75
        '
        'tabKonfiguration
        '
        Me.tabKonfiguration.Controls.Add(Me.tabControlKonfiguration)
        Me.tabKonfiguration.ForeColor = System.Drawing.Color.Black
        Me.tabKonfiguration.Location = New System.Drawing.Point(4, 29)
        Me.tabKonfiguration.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tabKonfiguration.Name = "tabKonfiguration"
        Me.tabKonfiguration.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tabKonfiguration.Size = New System.Drawing.Size(1470, 884)
        Me.tabKonfiguration.TabIndex = 1
        Me.tabKonfiguration.Text = "Konfiguration"
        Me.tabKonfiguration.UseVisualStyleBackColor = True
        '
        'tabControlKonfiguration
        '
        Me.tabControlKonfiguration.Controls.Add(Me.tabKonfigurationGrundeinstellungen)
        Me.tabControlKonfiguration.Controls.Add(Me.tabKonfigurationVerarbeitungsoptionen)
        Me.tabControlKonfiguration.Controls.Add(Me.tabKonfigurationCSV)
        Me.tabControlKonfiguration.Location = New System.Drawing.Point(9, 9)
        Me.tabControlKonfiguration.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tabControlKonfiguration.Name = "tabControlKonfiguration"
        Me.tabControlKonfiguration.SelectedIndex = 0
        Me.tabControlKonfiguration.Size = New System.Drawing.Size(1448, 898)
        Me.tabControlKonfiguration.TabIndex = 11
        '
        'tabKonfigurationGrundeinstellungen
        '
        Me.tabKonfigurationGrundeinstellungen.Controls.Add(Me.gbAdressprüfung)
        Me.tabKonfigurationGrundeinstellungen.Controls.Add(Me.GroupBoxLicense)
        Me.tabKonfigurationGrundeinstellungen.Controls.Add(Me.GroupBox5)
        Me.tabKonfigurationGrundeinstellungen.Controls.Add(Me.GroupBox2)
        Me.tabKonfigurationGrundeinstellungen.Controls.Add(Me.GroupBox1)
        Me.tabKonfigurationGrundeinstellungen.Location = New System.Drawing.Point(4, 29)
        Me.tabKonfigurationGrundeinstellungen.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tabKonfigurationGrundeinstellungen.Name = "tabKonfigurationGrundeinstellungen"
        Me.tabKonfigurationGrundeinstellungen.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tabKonfigurationGrundeinstellungen.Size = New System.Drawing.Size(1440, 865)
        Me.tabKonfigurationGrundeinstellungen.TabIndex = 0
        Me.tabKonfigurationGrundeinstellungen.Text = "Grundeinstellungen"
        Me.tabKonfigurationGrundeinstellungen.UseVisualStyleBackColor = True
        '
        'gbAdressprüfung
        '
        Me.gbAdressprüfung.Controls.Add(Me.LinkLabel3)
        Me.gbAdressprüfung.Controls.Add(Me.txtGeocodingAPIKey)
        Me.gbAdressprüfung.Controls.Add(Me.chkAutoAdressCheck)
        Me.gbAdressprüfung.Location = New System.Drawing.Point(924, 536)
        Me.gbAdressprüfung.Name = "gbAdressprüfung"
        Me.gbAdressprüfung.Size = New System.Drawing.Size(507, 188)
        Me.gbAdressprüfung.TabIndex = 6
        Me.gbAdressprüfung.TabStop = False
        Me.gbAdressprüfung.Text = "Adressprüfung"
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Location = New System.Drawing.Point(11, 79)
        Me.LinkLabel3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(262, 20)
        Me.LinkLabel3.TabIndex = 19
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "Eigener Google Geocoding API Key"
        '
        'txtGeocodingAPIKey
        '
        Me.txtGeocodingAPIKey.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtGeocodingAPIKey.Location = New System.Drawing.Point(15, 104)
        Me.txtGeocodingAPIKey.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtGeocodingAPIKey.Name = "txtGeocodingAPIKey"
        Me.txtGeocodingAPIKey.Size = New System.Drawing.Size(468, 26)
        Me.txtGeocodingAPIKey.TabIndex = 14
        '
        'chkAutoAdressCheck
        '
        Me.chkAutoAdressCheck.AutoSize = True
        Me.chkAutoAdressCheck.Location = New System.Drawing.Point(15, 38)
        Me.chkAutoAdressCheck.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkAutoAdressCheck.Name = "chkAutoAdressCheck"
        Me.chkAutoAdressCheck.Size = New System.Drawing.Size(359, 24)
        Me.chkAutoAdressCheck.TabIndex = 13
        Me.chkAutoAdressCheck.Text = "Adressqualität automatisch mit Google prüfen"
        Me.chkAutoAdressCheck.UseVisualStyleBackColor = True
        '
        'GroupBoxLicense
        '
        Me.GroupBoxLicense.Controls.Add(Me.Button1)
        Me.GroupBoxLicense.Controls.Add(Me.cmdCheckLic)
        Me.GroupBoxLicense.Controls.Add(Me.Label12)
        Me.GroupBoxLicense.Controls.Add(Me.txtLicense)
        Me.GroupBoxLicense.Controls.Add(Me.Label11)
        Me.GroupBoxLicense.Controls.Add(Me.txtComputerID)
        Me.GroupBoxLicense.Location = New System.Drawing.Point(921, 277)
        Me.GroupBoxLicense.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBoxLicense.Name = "GroupBoxLicense"
        Me.GroupBoxLicense.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBoxLicense.Size = New System.Drawing.Size(510, 249)
        Me.GroupBoxLicense.TabIndex = 5
        Me.GroupBoxLicense.TabStop = False
        Me.GroupBoxLicense.Text = "ShipcloudMCC Lizenz"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(380, 178)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(112, 35)
        Me.Button1.TabIndex = 16
        Me.Button1.Text = "Kaufen"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'cmdCheckLic
        '
        Me.cmdCheckLic.Location = New System.Drawing.Point(380, 134)
        Me.cmdCheckLic.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmdCheckLic.Name = "cmdCheckLic"
        Me.cmdCheckLic.Size = New System.Drawing.Size(112, 35)
        Me.cmdCheckLic.TabIndex = 15
        Me.cmdCheckLic.Text = "Prüfen"
        Me.cmdCheckLic.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(14, 109)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(107, 20)
        Me.Label12.TabIndex = 10
        Me.Label12.Text = "Lizenz-Status"
        '
        'txtLicense
        '
        Me.txtLicense.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLicense.Location = New System.Drawing.Point(18, 134)
        Me.txtLicense.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtLicense.Multiline = True
        Me.txtLicense.Name = "txtLicense"
        Me.txtLicense.ReadOnly = True
        Me.txtLicense.Size = New System.Drawing.Size(350, 86)
        Me.txtLicense.TabIndex = 9
        Me.txtLicense.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(14, 35)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(86, 20)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "Auth-Code"
        '
        'txtComputerID
        '
        Me.txtComputerID.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComputerID.Location = New System.Drawing.Point(18, 60)
        Me.txtComputerID.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtComputerID.Name = "txtComputerID"
        Me.txtComputerID.ReadOnly = True
        Me.txtComputerID.Size = New System.Drawing.Size(468, 30)
        Me.txtComputerID.TabIndex = 0
        Me.txtComputerID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label9)
        Me.GroupBox5.Controls.Add(Me.cmbMinQuality)
        Me.GroupBox5.Controls.Add(Me.rdiLabelerstellungManual2)
        Me.GroupBox5.Controls.Add(Me.rdiLabelerstellungIgnore0)
        Me.GroupBox5.Controls.Add(Me.chkTrimValues)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 536)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox5.Size = New System.Drawing.Size(897, 188)
        Me.GroupBox5.TabIndex = 4
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Label-Erstellung"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(51, 104)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(429, 20)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "Nur Automatisch erstellen wenn Adressqualität mindestens:"
        '
        'cmbMinQuality
        '
        Me.cmbMinQuality.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMinQuality.FormattingEnabled = True
        Me.cmbMinQuality.Items.AddRange(New Object() {"Schlecht / Egal", "OK", "Gut"})
        Me.cmbMinQuality.Location = New System.Drawing.Point(485, 99)
        Me.cmbMinQuality.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmbMinQuality.Name = "cmbMinQuality"
        Me.cmbMinQuality.Size = New System.Drawing.Size(246, 28)
        Me.cmbMinQuality.TabIndex = 4
        '
        'rdiLabelerstellungManual2
        '
        Me.rdiLabelerstellungManual2.AutoSize = True
        Me.rdiLabelerstellungManual2.Location = New System.Drawing.Point(15, 144)
        Me.rdiLabelerstellungManual2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.rdiLabelerstellungManual2.Name = "rdiLabelerstellungManual2"
        Me.rdiLabelerstellungManual2.Size = New System.Drawing.Size(741, 24)
        Me.rdiLabelerstellungManual2.TabIndex = 3
        Me.rdiLabelerstellungManual2.Text = "Keine Label automatisch erzeugen, nur in Tabelle eintragen. Danach kann manuell g" & _
    "eneriert werden."
        Me.rdiLabelerstellungManual2.UseVisualStyleBackColor = True
        '
        'rdiLabelerstellungIgnore0
        '
        Me.rdiLabelerstellungIgnore0.AutoSize = True
        Me.rdiLabelerstellungIgnore0.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.rdiLabelerstellungIgnore0.Location = New System.Drawing.Point(14, 65)
        Me.rdiLabelerstellungIgnore0.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.rdiLabelerstellungIgnore0.Name = "rdiLabelerstellungIgnore0"
        Me.rdiLabelerstellungIgnore0.Size = New System.Drawing.Size(706, 24)
        Me.rdiLabelerstellungIgnore0.TabIndex = 1
        Me.rdiLabelerstellungIgnore0.Text = "Label sofort erstellen (falls Adressdaten zu lange wird nur ein Label erstellt, w" & _
    "enn Kürzung aktiv)"
        Me.rdiLabelerstellungIgnore0.UseVisualStyleBackColor = True
        '
        'chkTrimValues
        '
        Me.chkTrimValues.AutoSize = True
        Me.chkTrimValues.Location = New System.Drawing.Point(14, 29)
        Me.chkTrimValues.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkTrimValues.Name = "chkTrimValues"
        Me.chkTrimValues.Size = New System.Drawing.Size(548, 24)
        Me.chkTrimValues.TabIndex = 0
        Me.chkTrimValues.Text = "Adressdaten automatisch auf die Maximallängen der Schnittstelle kürzen"
        Me.chkTrimValues.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmdEditAPIKeys)
        Me.GroupBox2.Controls.Add(Me.txtAPIKey)
        Me.GroupBox2.Controls.Add(Me.LinkLabel2)
        Me.GroupBox2.Controls.Add(Me.PictureBox1)
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Controls.Add(Me.cmdCheckApi)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 5)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox2.Size = New System.Drawing.Size(1392, 263)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Shipcloud.io Einstellungen"
        '
        'cmdEditAPIKeys
        '
        Me.cmdEditAPIKeys.Location = New System.Drawing.Point(861, 149)
        Me.cmdEditAPIKeys.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmdEditAPIKeys.Name = "cmdEditAPIKeys"
        Me.cmdEditAPIKeys.Size = New System.Drawing.Size(36, 35)
        Me.cmdEditAPIKeys.TabIndex = 22
        Me.cmdEditAPIKeys.Text = "..."
        Me.cmdEditAPIKeys.UseVisualStyleBackColor = True
        '
        'txtAPIKey
        '
        Me.txtAPIKey.FormattingEnabled = True
        Me.txtAPIKey.Location = New System.Drawing.Point(14, 186)
        Me.txtAPIKey.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtAPIKey.Name = "txtAPIKey"
        Me.txtAPIKey.Size = New System.Drawing.Size(882, 28)
        Me.txtAPIKey.Sorted = True
        Me.txtAPIKey.TabIndex = 19
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(10, 128)
        Me.LinkLabel2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(201, 20)
        Me.LinkLabel2.TabIndex = 18
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Bei Shipcloud registrieren..."
        '
        'PictureBox1
        '
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Image = My.Resources.Resources.SHIPCLOUD_LOGO_pos_rgb_200x200px
        Me.PictureBox1.Location = New System.Drawing.Point(14, 29)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(494, 85)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 16
        Me.PictureBox1.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lstCarrier)
        Me.GroupBox3.Location = New System.Drawing.Point(906, 9)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox3.Size = New System.Drawing.Size(477, 245)
        Me.GroupBox3.TabIndex = 15
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Aktivierte Dienstleister"
        '
        'lstCarrier
        '
        Me.lstCarrier.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnName, Me.ColumnBezeichnung})
        Me.lstCarrier.FullRowSelect = True
        Me.lstCarrier.Location = New System.Drawing.Point(9, 29)
        Me.lstCarrier.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.lstCarrier.MultiSelect = False
        Me.lstCarrier.Name = "lstCarrier"
        Me.lstCarrier.ShowGroups = False
        Me.lstCarrier.Size = New System.Drawing.Size(457, 201)
        Me.lstCarrier.TabIndex = 0
        Me.lstCarrier.UseCompatibleStateImageBehavior = False
        Me.lstCarrier.View = System.Windows.Forms.View.Details
        '
        'ColumnName
        '
        Me.ColumnName.Text = "Name"
        Me.ColumnName.Width = 80
        '
        'ColumnBezeichnung
        '
        Me.ColumnBezeichnung.Text = "Bezeichnung"
        Me.ColumnBezeichnung.Width = 200
        '
        'cmdCheckApi
        '
        Me.cmdCheckApi.Location = New System.Drawing.Point(774, 149)
        Me.cmdCheckApi.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmdCheckApi.Name = "cmdCheckApi"
        Me.cmdCheckApi.Size = New System.Drawing.Size(78, 35)
        Me.cmdCheckApi.TabIndex = 14
        Me.cmdCheckApi.Text = "Prüfen"
        Me.cmdCheckApi.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 165)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(182, 20)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "API-Schlüssel Shipcloud"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkHoldOnError)
        Me.GroupBox1.Controls.Add(Me.chkAutostart)
        Me.GroupBox1.Controls.Add(Me.cmdArbeitsverzeichnis)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtArbeitsverzeichnis)
        Me.GroupBox1.Controls.Add(Me.cmdInput)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtInput)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 277)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox1.Size = New System.Drawing.Size(897, 249)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Grundeinstellungen"
        '
        'chkHoldOnError
        '
        Me.chkHoldOnError.AutoSize = True
        Me.chkHoldOnError.Location = New System.Drawing.Point(14, 207)
        Me.chkHoldOnError.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkHoldOnError.Name = "chkHoldOnError"
        Me.chkHoldOnError.Size = New System.Drawing.Size(182, 24)
        Me.chkHoldOnError.TabIndex = 10
        Me.chkHoldOnError.Text = "Bei Fehlern anhalten"
        Me.chkHoldOnError.UseVisualStyleBackColor = True
        '
        'chkAutostart
        '
        Me.chkAutostart.AutoSize = True
        Me.chkAutostart.Location = New System.Drawing.Point(14, 172)
        Me.chkAutostart.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkAutostart.Name = "chkAutostart"
        Me.chkAutostart.Size = New System.Drawing.Size(274, 24)
        Me.chkAutostart.TabIndex = 9
        Me.chkAutostart.Text = "Automatisch Verarbeitung starten"
        Me.chkAutostart.UseVisualStyleBackColor = True
        '
        'cmdArbeitsverzeichnis
        '
        Me.cmdArbeitsverzeichnis.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdArbeitsverzeichnis.Location = New System.Drawing.Point(838, 127)
        Me.cmdArbeitsverzeichnis.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmdArbeitsverzeichnis.Name = "cmdArbeitsverzeichnis"
        Me.cmdArbeitsverzeichnis.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmdArbeitsverzeichnis.Size = New System.Drawing.Size(45, 32)
        Me.cmdArbeitsverzeichnis.TabIndex = 8
        Me.cmdArbeitsverzeichnis.Text = "..."
        Me.cmdArbeitsverzeichnis.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 101)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(180, 20)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Ablageverzeichnis Label"
        '
        'txtArbeitsverzeichnis
        '
        Me.txtArbeitsverzeichnis.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtArbeitsverzeichnis.Location = New System.Drawing.Point(9, 127)
        Me.txtArbeitsverzeichnis.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtArbeitsverzeichnis.Name = "txtArbeitsverzeichnis"
        Me.txtArbeitsverzeichnis.Size = New System.Drawing.Size(846, 26)
        Me.txtArbeitsverzeichnis.TabIndex = 6
        '
        'cmdInput
        '
        Me.cmdInput.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdInput.Location = New System.Drawing.Point(838, 57)
        Me.cmdInput.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmdInput.Name = "cmdInput"
        Me.cmdInput.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmdInput.Size = New System.Drawing.Size(45, 34)
        Me.cmdInput.TabIndex = 2
        Me.cmdInput.Text = "..."
        Me.cmdInput.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 32)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(146, 20)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Eingabeverzeichnis"
        '
        'txtInput
        '
        Me.txtInput.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtInput.Location = New System.Drawing.Point(9, 57)
        Me.txtInput.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtInput.Name = "txtInput"
        Me.txtInput.Size = New System.Drawing.Size(846, 26)
        Me.txtInput.TabIndex = 0
        '
        'tabKonfigurationVerarbeitungsoptionen
        '
        Me.tabKonfigurationVerarbeitungsoptionen.Controls.Add(Me.GroupBox9)
        Me.tabKonfigurationVerarbeitungsoptionen.Controls.Add(Me.GroupBox6)
        Me.tabKonfigurationVerarbeitungsoptionen.Controls.Add(Me.GroupBox4)
        Me.tabKonfigurationVerarbeitungsoptionen.Controls.Add(Me.grpDruckoptionen)
        Me.tabKonfigurationVerarbeitungsoptionen.Controls.Add(Me.grpVerarbeitungsoptionen)
        Me.tabKonfigurationVerarbeitungsoptionen.Location = New System.Drawing.Point(4, 29)
        Me.tabKonfigurationVerarbeitungsoptionen.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tabKonfigurationVerarbeitungsoptionen.Name = "tabKonfigurationVerarbeitungsoptionen"
        Me.tabKonfigurationVerarbeitungsoptionen.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tabKonfigurationVerarbeitungsoptionen.Size = New System.Drawing.Size(1440, 865)
        Me.tabKonfigurationVerarbeitungsoptionen.TabIndex = 1
        Me.tabKonfigurationVerarbeitungsoptionen.Text = "Verarbeitungsoptionen"
        Me.tabKonfigurationVerarbeitungsoptionen.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Label14)
        Me.GroupBox9.Controls.Add(Me.txtOwnScriptBeforeImport)
        Me.GroupBox9.Controls.Add(Me.chkOwnScriptBeforeImport)
        Me.GroupBox9.Location = New System.Drawing.Point(9, 462)
        Me.GroupBox9.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox9.Size = New System.Drawing.Size(1418, 95)
        Me.GroupBox9.TabIndex = 23
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "                                                                                        "
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(9, 31)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(127, 20)
        Me.Label14.TabIndex = 17
        Me.Label14.Text = "Programm/Script"
        '
        'txtOwnScriptBeforeImport
        '
        Me.txtOwnScriptBeforeImport.Location = New System.Drawing.Point(8, 57)
        Me.txtOwnScriptBeforeImport.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtOwnScriptBeforeImport.Name = "txtOwnScriptBeforeImport"
        Me.txtOwnScriptBeforeImport.Size = New System.Drawing.Size(1388, 26)
        Me.txtOwnScriptBeforeImport.TabIndex = 16
        Me.txtOwnScriptBeforeImport.Text = "demo_script_import.cmd"
        '
        'chkOwnScriptBeforeImport
        '
        Me.chkOwnScriptBeforeImport.AutoSize = True
        Me.chkOwnScriptBeforeImport.Location = New System.Drawing.Point(14, 0)
        Me.chkOwnScriptBeforeImport.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkOwnScriptBeforeImport.Name = "chkOwnScriptBeforeImport"
        Me.chkOwnScriptBeforeImport.Size = New System.Drawing.Size(392, 24)
        Me.chkOwnScriptBeforeImport.TabIndex = 15
        Me.chkOwnScriptBeforeImport.Text = "Eigenes Script vor jeder Eingangsprüfung aufrufen"
        Me.chkOwnScriptBeforeImport.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.chkAskAlways)
        Me.GroupBox6.Controls.Add(Me.chkAskIfEmpty)
        Me.GroupBox6.Controls.Add(Me.chkAskNever)
        Me.GroupBox6.Location = New System.Drawing.Point(555, 296)
        Me.GroupBox6.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox6.Size = New System.Drawing.Size(872, 157)
        Me.GroupBox6.TabIndex = 21
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Paketdaten nach Import abfragen"
        '
        'chkAskAlways
        '
        Me.chkAskAlways.AutoSize = True
        Me.chkAskAlways.Location = New System.Drawing.Point(18, 102)
        Me.chkAskAlways.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkAskAlways.Name = "chkAskAlways"
        Me.chkAskAlways.Size = New System.Drawing.Size(193, 24)
        Me.chkAskAlways.TabIndex = 2
        Me.chkAskAlways.Text = "Daten immer abfragen"
        Me.chkAskAlways.UseVisualStyleBackColor = True
        '
        'chkAskIfEmpty
        '
        Me.chkAskIfEmpty.AutoSize = True
        Me.chkAskIfEmpty.Location = New System.Drawing.Point(18, 66)
        Me.chkAskIfEmpty.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkAskIfEmpty.Name = "chkAskIfEmpty"
        Me.chkAskIfEmpty.Size = New System.Drawing.Size(385, 24)
        Me.chkAskIfEmpty.TabIndex = 1
        Me.chkAskIfEmpty.Text = "Daten abfragen, falls Grösse/Gewicht nicht befüllt"
        Me.chkAskIfEmpty.UseVisualStyleBackColor = True
        '
        'chkAskNever
        '
        Me.chkAskNever.AutoSize = True
        Me.chkAskNever.Location = New System.Drawing.Point(18, 31)
        Me.chkAskNever.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkAskNever.Name = "chkAskNever"
        Me.chkAskNever.Size = New System.Drawing.Size(262, 24)
        Me.chkAskNever.TabIndex = 0
        Me.chkAskNever.Text = "Daten nie automatisch abfragen"
        Me.chkAskNever.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.txtTimeoutOwnScript)
        Me.GroupBox4.Controls.Add(Me.rdiOwnScriptSync)
        Me.GroupBox4.Controls.Add(Me.rdiOwnScriptAsync)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.txtOwnScriptParam)
        Me.GroupBox4.Controls.Add(Me.chkOwnScript)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.txtOwnScriptProgram)
        Me.GroupBox4.Controls.Add(Me.TextBox1)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 566)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox4.Size = New System.Drawing.Size(1419, 292)
        Me.GroupBox4.TabIndex = 20
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "                                                                                 "
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(48, 255)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(188, 20)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "Optionaler Timeout in ms:"
        '
        'txtTimeoutOwnScript
        '
        Me.txtTimeoutOwnScript.Location = New System.Drawing.Point(246, 251)
        Me.txtTimeoutOwnScript.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtTimeoutOwnScript.Name = "txtTimeoutOwnScript"
        Me.txtTimeoutOwnScript.Size = New System.Drawing.Size(120, 26)
        Me.txtTimeoutOwnScript.TabIndex = 18
        Me.txtTimeoutOwnScript.Text = "10000"
        '
        'rdiOwnScriptSync
        '
        Me.rdiOwnScriptSync.AutoSize = True
        Me.rdiOwnScriptSync.Location = New System.Drawing.Point(15, 223)
        Me.rdiOwnScriptSync.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.rdiOwnScriptSync.Name = "rdiOwnScriptSync"
        Me.rdiOwnScriptSync.Size = New System.Drawing.Size(471, 24)
        Me.rdiOwnScriptSync.TabIndex = 17
        Me.rdiOwnScriptSync.TabStop = True
        Me.rdiOwnScriptSync.Text = "Verarbeitung Synchron starten (seriell - ShipcloudMCC wartet)"
        Me.rdiOwnScriptSync.UseVisualStyleBackColor = True
        '
        'rdiOwnScriptAsync
        '
        Me.rdiOwnScriptAsync.AutoSize = True
        Me.rdiOwnScriptAsync.Location = New System.Drawing.Point(15, 188)
        Me.rdiOwnScriptAsync.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.rdiOwnScriptAsync.Name = "rdiOwnScriptAsync"
        Me.rdiOwnScriptAsync.Size = New System.Drawing.Size(522, 24)
        Me.rdiOwnScriptAsync.TabIndex = 16
        Me.rdiOwnScriptAsync.TabStop = True
        Me.rdiOwnScriptAsync.Text = "Verarbeitung Asynchron starten (parallel - ShipcloudMCC läuft weiter)"
        Me.rdiOwnScriptAsync.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(438, 122)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(649, 20)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Parameter / Variablen (Anführungszeichen um Parameter mit Leerzeichen nicht vergess" & _
    "en)"
        '
        'txtOwnScriptParam
        '
        Me.txtOwnScriptParam.Location = New System.Drawing.Point(429, 146)
        Me.txtOwnScriptParam.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtOwnScriptParam.Name = "txtOwnScriptParam"
        Me.txtOwnScriptParam.Size = New System.Drawing.Size(968, 26)
        Me.txtOwnScriptParam.TabIndex = 3
        Me.txtOwnScriptParam.Text = "%REFERENZ% %TRACKNR%"
        '
        'chkOwnScript
        '
        Me.chkOwnScript.AutoSize = True
        Me.chkOwnScript.Location = New System.Drawing.Point(15, 0)
        Me.chkOwnScript.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkOwnScript.Name = "chkOwnScript"
        Me.chkOwnScript.Size = New System.Drawing.Size(360, 24)
        Me.chkOwnScript.TabIndex = 14
        Me.chkOwnScript.Text = "Eigenes Script nach Labelerzeugung aufrufen"
        Me.chkOwnScript.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(14, 120)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(127, 20)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Programm/Script"
        '
        'txtOwnScriptProgram
        '
        Me.txtOwnScriptProgram.Location = New System.Drawing.Point(9, 146)
        Me.txtOwnScriptProgram.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtOwnScriptProgram.Name = "txtOwnScriptProgram"
        Me.txtOwnScriptProgram.Size = New System.Drawing.Size(409, 26)
        Me.txtOwnScriptProgram.TabIndex = 1
        Me.txtOwnScriptProgram.Text = "update_shipping_identcode.vbs"
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1.Location = New System.Drawing.Point(9, 35)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(1400, 79)
        Me.TextBox1.TabIndex = 0
        Me.TextBox1.Text = resources.GetString("TextBox1.Text")
        '
        'grpDruckoptionen
        '
        Me.grpDruckoptionen.Controls.Add(Me.chkAutodruck)
        Me.grpDruckoptionen.Controls.Add(Me.txtDruckCustom)
        Me.grpDruckoptionen.Controls.Add(Me.rdiDruckCustom)
        Me.grpDruckoptionen.Controls.Add(Me.LinkLabel1)
        Me.grpDruckoptionen.Controls.Add(Me.cmbPrintOption)
        Me.grpDruckoptionen.Controls.Add(Me.lblAusgabeoption)
        Me.grpDruckoptionen.Controls.Add(Me.lstPrinters)
        Me.grpDruckoptionen.Controls.Add(Me.rdiDruckerwahl)
        Me.grpDruckoptionen.Controls.Add(Me.rdiDruckdialog)
        Me.grpDruckoptionen.Controls.Add(Me.rdiDruckDefault)
        Me.grpDruckoptionen.Location = New System.Drawing.Point(555, 9)
        Me.grpDruckoptionen.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.grpDruckoptionen.Name = "grpDruckoptionen"
        Me.grpDruckoptionen.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.grpDruckoptionen.Size = New System.Drawing.Size(872, 277)
        Me.grpDruckoptionen.TabIndex = 19
        Me.grpDruckoptionen.TabStop = False
        Me.grpDruckoptionen.Text = "Druckoptionen"
        '
        'chkAutodruck
        '
        Me.chkAutodruck.AutoSize = True
        Me.chkAutodruck.Location = New System.Drawing.Point(22, 37)
        Me.chkAutodruck.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkAutodruck.Name = "chkAutodruck"
        Me.chkAutodruck.Size = New System.Drawing.Size(252, 24)
        Me.chkAutodruck.TabIndex = 20
        Me.chkAutodruck.Text = "Label automatisch ausdrucken"
        Me.chkAutodruck.UseVisualStyleBackColor = True
        '
        'txtDruckCustom
        '
        Me.txtDruckCustom.Location = New System.Drawing.Point(213, 228)
        Me.txtDruckCustom.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtDruckCustom.Name = "txtDruckCustom"
        Me.txtDruckCustom.Size = New System.Drawing.Size(648, 26)
        Me.txtDruckCustom.TabIndex = 8
        Me.txtDruckCustom.Text = """C:\Program Files (x86)\Adobe\Reader 11.0\Reader\AcroRd32.exe""  /t ""%LABELPDF%"""
        '
        'rdiDruckCustom
        '
        Me.rdiDruckCustom.AutoSize = True
        Me.rdiDruckCustom.Location = New System.Drawing.Point(22, 228)
        Me.rdiDruckCustom.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.rdiDruckCustom.Name = "rdiDruckCustom"
        Me.rdiDruckCustom.Size = New System.Drawing.Size(160, 24)
        Me.rdiDruckCustom.TabIndex = 7
        Me.rdiDruckCustom.TabStop = True
        Me.rdiDruckCustom.Text = "Benutzerdefiniert:"
        Me.rdiDruckCustom.UseVisualStyleBackColor = True
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(507, 185)
        Me.LinkLabel1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(119, 20)
        Me.LinkLabel1.TabIndex = 6
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Beschreibung..."
        '
        'cmbPrintOption
        '
        Me.cmbPrintOption.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrintOption.FormattingEnabled = True
        Me.cmbPrintOption.Items.AddRange(New Object() {"", "noscale", "shrink", "fit", "compat", "compat,noscale", "compat,shrink", "compat,fit"})
        Me.cmbPrintOption.Location = New System.Drawing.Point(213, 178)
        Me.cmbPrintOption.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmbPrintOption.Name = "cmbPrintOption"
        Me.cmbPrintOption.Size = New System.Drawing.Size(283, 28)
        Me.cmbPrintOption.TabIndex = 5
        '
        'lblAusgabeoption
        '
        Me.lblAusgabeoption.AutoSize = True
        Me.lblAusgabeoption.Location = New System.Drawing.Point(75, 185)
        Me.lblAusgabeoption.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAusgabeoption.Name = "lblAusgabeoption"
        Me.lblAusgabeoption.Size = New System.Drawing.Size(121, 20)
        Me.lblAusgabeoption.TabIndex = 4
        Me.lblAusgabeoption.Text = "Ausgabeoption:"
        '
        'lstPrinters
        '
        Me.lstPrinters.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstPrinters.Location = New System.Drawing.Point(213, 135)
        Me.lstPrinters.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.lstPrinters.MaxDropDownItems = 50
        Me.lstPrinters.Name = "lstPrinters"
        Me.lstPrinters.Size = New System.Drawing.Size(586, 28)
        Me.lstPrinters.TabIndex = 3
        '
        'rdiDruckerwahl
        '
        Me.rdiDruckerwahl.AutoSize = True
        Me.rdiDruckerwahl.Location = New System.Drawing.Point(22, 142)
        Me.rdiDruckerwahl.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.rdiDruckerwahl.Name = "rdiDruckerwahl"
        Me.rdiDruckerwahl.Size = New System.Drawing.Size(174, 24)
        Me.rdiDruckerwahl.TabIndex = 2
        Me.rdiDruckerwahl.TabStop = True
        Me.rdiDruckerwahl.Text = "Drucker auswählen:"
        Me.rdiDruckerwahl.UseVisualStyleBackColor = True
        '
        'rdiDruckdialog
        '
        Me.rdiDruckdialog.AutoSize = True
        Me.rdiDruckdialog.Location = New System.Drawing.Point(22, 106)
        Me.rdiDruckdialog.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.rdiDruckdialog.Name = "rdiDruckdialog"
        Me.rdiDruckdialog.Size = New System.Drawing.Size(187, 24)
        Me.rdiDruckdialog.TabIndex = 1
        Me.rdiDruckdialog.TabStop = True
        Me.rdiDruckdialog.Text = "Druckdialog anzeigen"
        Me.rdiDruckdialog.UseVisualStyleBackColor = True
        '
        'rdiDruckDefault
        '
        Me.rdiDruckDefault.AutoSize = True
        Me.rdiDruckDefault.Location = New System.Drawing.Point(22, 72)
        Me.rdiDruckDefault.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.rdiDruckDefault.Name = "rdiDruckDefault"
        Me.rdiDruckDefault.Size = New System.Drawing.Size(431, 24)
        Me.rdiDruckDefault.TabIndex = 0
        Me.rdiDruckDefault.TabStop = True
        Me.rdiDruckDefault.Text = "Auf dem Standarddrucker ausgeben (Systemsteuerung)"
        Me.rdiDruckDefault.UseVisualStyleBackColor = True
        '
        'grpVerarbeitungsoptionen
        '
        Me.grpVerarbeitungsoptionen.Controls.Add(Me.txtStreetNumberRegexp)
        Me.grpVerarbeitungsoptionen.Controls.Add(Me.chkStreetNumberAuto)
        Me.grpVerarbeitungsoptionen.Controls.Add(Me.chkUseDefaultFrom)
        Me.grpVerarbeitungsoptionen.Controls.Add(Me.chkPackstationAuto)
        Me.grpVerarbeitungsoptionen.Controls.Add(Me.Label10)
        Me.grpVerarbeitungsoptionen.Controls.Add(Me.txtMailFilter)
        Me.grpVerarbeitungsoptionen.Controls.Add(Me.Label8)
        Me.grpVerarbeitungsoptionen.Controls.Add(Me.txtScanInterval)
        Me.grpVerarbeitungsoptionen.Controls.Add(Me.chkAutoOpen)
        Me.grpVerarbeitungsoptionen.Location = New System.Drawing.Point(9, 9)
        Me.grpVerarbeitungsoptionen.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.grpVerarbeitungsoptionen.Name = "grpVerarbeitungsoptionen"
        Me.grpVerarbeitungsoptionen.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.grpVerarbeitungsoptionen.Size = New System.Drawing.Size(532, 443)
        Me.grpVerarbeitungsoptionen.TabIndex = 5
        Me.grpVerarbeitungsoptionen.TabStop = False
        Me.grpVerarbeitungsoptionen.Text = "Verarbeitungsoptionen"
        '
        'txtStreetNumberRegexp
        '
        Me.txtStreetNumberRegexp.Location = New System.Drawing.Point(17, 287)
        Me.txtStreetNumberRegexp.Name = "txtStreetNumberRegexp"
        Me.txtStreetNumberRegexp.Size = New System.Drawing.Size(489, 26)
        Me.txtStreetNumberRegexp.TabIndex = 28
        '
        'chkStreetNumberAuto
        '
        Me.chkStreetNumberAuto.AutoSize = True
        Me.chkStreetNumberAuto.Location = New System.Drawing.Point(18, 254)
        Me.chkStreetNumberAuto.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkStreetNumberAuto.Name = "chkStreetNumberAuto"
        Me.chkStreetNumberAuto.Size = New System.Drawing.Size(479, 24)
        Me.chkStreetNumberAuto.TabIndex = 27
        Me.chkStreetNumberAuto.Text = "Hausnummer mit regulärem Ausdruck aus Straße übernehmen"
        Me.chkStreetNumberAuto.UseVisualStyleBackColor = True
        '
        'chkUseDefaultFrom
        '
        Me.chkUseDefaultFrom.AutoSize = True
        Me.chkUseDefaultFrom.Location = New System.Drawing.Point(18, 220)
        Me.chkUseDefaultFrom.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkUseDefaultFrom.Name = "chkUseDefaultFrom"
        Me.chkUseDefaultFrom.Size = New System.Drawing.Size(415, 24)
        Me.chkUseDefaultFrom.TabIndex = 26
        Me.chkUseDefaultFrom.Text = "Standardadresse als Absender übernehmen, falls leer"
        Me.chkUseDefaultFrom.UseVisualStyleBackColor = True
        '
        'chkPackstationAuto
        '
        Me.chkPackstationAuto.AutoSize = True
        Me.chkPackstationAuto.Location = New System.Drawing.Point(18, 185)
        Me.chkPackstationAuto.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkPackstationAuto.Name = "chkPackstationAuto"
        Me.chkPackstationAuto.Size = New System.Drawing.Size(495, 24)
        Me.chkPackstationAuto.TabIndex = 25
        Me.chkPackstationAuto.Text = "Packstation-Kundennr. automatisch ins richtige Feld übernehmen"
        Me.chkPackstationAuto.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(14, 111)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(331, 20)
        Me.Label10.TabIndex = 23
        Me.Label10.Text = "Mail-Adressen ausfiltern (Semikolon getrennt)"
        '
        'txtMailFilter
        '
        Me.txtMailFilter.Location = New System.Drawing.Point(14, 142)
        Me.txtMailFilter.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtMailFilter.Name = "txtMailFilter"
        Me.txtMailFilter.Size = New System.Drawing.Size(492, 26)
        Me.txtMailFilter.TabIndex = 22
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(14, 38)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(240, 20)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "Überprüfungszeit Eingang in ms:"
        '
        'txtScanInterval
        '
        Me.txtScanInterval.Location = New System.Drawing.Point(260, 34)
        Me.txtScanInterval.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtScanInterval.Name = "txtScanInterval"
        Me.txtScanInterval.Size = New System.Drawing.Size(104, 26)
        Me.txtScanInterval.TabIndex = 20
        Me.txtScanInterval.Text = "5000"
        '
        'chkAutoOpen
        '
        Me.chkAutoOpen.AutoSize = True
        Me.chkAutoOpen.Location = New System.Drawing.Point(18, 74)
        Me.chkAutoOpen.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkAutoOpen.Name = "chkAutoOpen"
        Me.chkAutoOpen.Size = New System.Drawing.Size(491, 24)
        Me.chkAutoOpen.TabIndex = 11
        Me.chkAutoOpen.Text = "Label nach Download automatisch im Standardprogramm öffnen"
        Me.chkAutoOpen.UseVisualStyleBackColor = True
        '
        'tabKonfigurationCSV
        '
        Me.tabKonfigurationCSV.Controls.Add(Me.GroupBox7)
        Me.tabKonfigurationCSV.Controls.Add(Me.GroupBox8)
        Me.tabKonfigurationCSV.Location = New System.Drawing.Point(4, 29)
        Me.tabKonfigurationCSV.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tabKonfigurationCSV.Name = "tabKonfigurationCSV"
        Me.tabKonfigurationCSV.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tabKonfigurationCSV.Size = New System.Drawing.Size(1440, 865)
        Me.tabKonfigurationCSV.TabIndex = 2
        Me.tabKonfigurationCSV.Text = "CSV-Optionen"
        Me.tabKonfigurationCSV.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.cmboCSVOutKodierung)
        Me.GroupBox7.Controls.Add(Me.Label19)
        Me.GroupBox7.Controls.Add(Me.cmdOutput)
        Me.GroupBox7.Controls.Add(Me.Label2)
        Me.GroupBox7.Controls.Add(Me.txtOutput)
        Me.GroupBox7.Controls.Add(Me.ListBox1)
        Me.GroupBox7.Controls.Add(Me.Label15)
        Me.GroupBox7.Controls.Add(Me.Label18)
        Me.GroupBox7.Controls.Add(Me.txtCSVOutFormat)
        Me.GroupBox7.Controls.Add(Me.Label17)
        Me.GroupBox7.Controls.Add(Me.txtCSVOutHeader)
        Me.GroupBox7.Controls.Add(Me.Label16)
        Me.GroupBox7.Controls.Add(Me.txtCSVOutFilename)
        Me.GroupBox7.Location = New System.Drawing.Point(9, 469)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(1418, 388)
        Me.GroupBox7.TabIndex = 1
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Ausgabe-CSV"
        '
        'cmboCSVOutKodierung
        '
        Me.cmboCSVOutKodierung.FormattingEnabled = True
        Me.cmboCSVOutKodierung.Items.AddRange(New Object() {"ASCII", "UTF-8", "ISO-8859-1"})
        Me.cmboCSVOutKodierung.Location = New System.Drawing.Point(748, 274)
        Me.cmboCSVOutKodierung.Name = "cmboCSVOutKodierung"
        Me.cmboCSVOutKodierung.Size = New System.Drawing.Size(652, 28)
        Me.cmboCSVOutKodierung.TabIndex = 34
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(744, 251)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(166, 20)
        Me.Label19.TabIndex = 33
        Me.Label19.Text = "Kodierung Exportdatei"
        '
        'cmdOutput
        '
        Me.cmdOutput.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOutput.Location = New System.Drawing.Point(1364, 58)
        Me.cmdOutput.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmdOutput.Name = "cmdOutput"
        Me.cmdOutput.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmdOutput.Size = New System.Drawing.Size(45, 32)
        Me.cmdOutput.TabIndex = 32
        Me.cmdOutput.Text = "..."
        Me.cmdOutput.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 34)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(285, 20)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "Ausgabeverzeichnis (Variablen erlaubt)"
        '
        'txtOutput
        '
        Me.txtOutput.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOutput.Location = New System.Drawing.Point(13, 61)
        Me.txtOutput.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtOutput.Name = "txtOutput"
        Me.txtOutput.Size = New System.Drawing.Size(1353, 26)
        Me.txtOutput.TabIndex = 30
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 20
        Me.ListBox1.Items.AddRange(New Object() {"<YYYY>", "<MM>", "<DD>", "<REFERENCE_NUMBER>", "<TRACKING_NUMBER>", "<CARRIER>", "<PRICE>", "<TRACKING_URL>", "<LABEL_URL>"})
        Me.ListBox1.Location = New System.Drawing.Point(17, 274)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(624, 84)
        Me.ListBox1.TabIndex = 26
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(14, 251)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(140, 20)
        Me.Label15.TabIndex = 25
        Me.Label15.Text = "Erlaubte Variablen"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(10, 178)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(129, 20)
        Me.Label18.TabIndex = 23
        Me.Label18.Text = "Inhalt Datenzeile"
        '
        'txtCSVOutFormat
        '
        Me.txtCSVOutFormat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCSVOutFormat.Location = New System.Drawing.Point(14, 203)
        Me.txtCSVOutFormat.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCSVOutFormat.Name = "txtCSVOutFormat"
        Me.txtCSVOutFormat.Size = New System.Drawing.Size(1386, 26)
        Me.txtCSVOutFormat.TabIndex = 22
        Me.txtCSVOutFormat.Text = """<REFERENCE_NUMBER>"";""<TRACKING_NUMBER>"";""<YYYY>-<MM>-<DD>"""
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(744, 106)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(296, 20)
        Me.Label17.TabIndex = 21
        Me.Label17.Text = "CSV Header hinzufügen (leer für keinen)"
        '
        'txtCSVOutHeader
        '
        Me.txtCSVOutHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCSVOutHeader.Location = New System.Drawing.Point(749, 133)
        Me.txtCSVOutHeader.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCSVOutHeader.Name = "txtCSVOutHeader"
        Me.txtCSVOutHeader.Size = New System.Drawing.Size(651, 26)
        Me.txtCSVOutHeader.TabIndex = 20
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(13, 106)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(163, 20)
        Me.Label16.TabIndex = 19
        Me.Label16.Text = "Format Ausgabedatei"
        '
        'txtCSVOutFilename
        '
        Me.txtCSVOutFilename.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCSVOutFilename.Location = New System.Drawing.Point(14, 131)
        Me.txtCSVOutFilename.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCSVOutFilename.Name = "txtCSVOutFilename"
        Me.txtCSVOutFilename.Size = New System.Drawing.Size(675, 26)
        Me.txtCSVOutFilename.TabIndex = 18
        Me.txtCSVOutFilename.Text = "<YYYY>-<MM>-<DD>_<CARRIER>.csv"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.cmboCSVImpKodierung)
        Me.GroupBox8.Controls.Add(Me.Label21)
        Me.GroupBox8.Controls.Add(Me.Label20)
        Me.GroupBox8.Controls.Add(Me.txtCSVInHeader)
        Me.GroupBox8.Controls.Add(Me.grdInputCSV)
        Me.GroupBox8.Controls.Add(Me.chkUseMappingFile)
        Me.GroupBox8.Controls.Add(Me.cmdSelectMapping)
        Me.GroupBox8.Controls.Add(Me.txtMappingfile)
        Me.GroupBox8.Controls.Add(Me.Label13)
        Me.GroupBox8.Controls.Add(Me.txtValueSeparatorCSVIn)
        Me.GroupBox8.Location = New System.Drawing.Point(9, 9)
        Me.GroupBox8.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox8.Size = New System.Drawing.Size(1418, 469)
        Me.GroupBox8.TabIndex = 0
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Eingabe-CSV"
        '
        'cmboCSVImpKodierung
        '
        Me.cmboCSVImpKodierung.FormattingEnabled = True
        Me.cmboCSVImpKodierung.Items.AddRange(New Object() {"ASCII", "UTF-8", "ISO-8859-1"})
        Me.cmboCSVImpKodierung.Location = New System.Drawing.Point(749, 92)
        Me.cmboCSVImpKodierung.Name = "cmboCSVImpKodierung"
        Me.cmboCSVImpKodierung.Size = New System.Drawing.Size(652, 28)
        Me.cmboCSVImpKodierung.TabIndex = 36
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(745, 69)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(166, 20)
        Me.Label21.TabIndex = 35
        Me.Label21.Text = "Kodierung Importdatei"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(744, 15)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(296, 20)
        Me.Label20.TabIndex = 23
        Me.Label20.Text = "CSV Header hinzufügen (leer für keinen)"
        '
        'txtCSVInHeader
        '
        Me.txtCSVInHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCSVInHeader.Location = New System.Drawing.Point(749, 42)
        Me.txtCSVInHeader.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCSVInHeader.Name = "txtCSVInHeader"
        Me.txtCSVInHeader.Size = New System.Drawing.Size(651, 26)
        Me.txtCSVInHeader.TabIndex = 22
        '
        'grdInputCSV
        '
        Me.grdInputCSV.AllowUserToAddRows = False
        Me.grdInputCSV.AllowUserToDeleteRows = False
        Me.grdInputCSV.AllowUserToResizeRows = False
        Me.grdInputCSV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdInputCSV.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colName, Me.colCSVName})
        Me.grdInputCSV.Location = New System.Drawing.Point(14, 168)
        Me.grdInputCSV.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.grdInputCSV.MultiSelect = False
        Me.grdInputCSV.Name = "grdInputCSV"
        Me.grdInputCSV.ReadOnly = True
        Me.grdInputCSV.RowHeadersVisible = False
        Me.grdInputCSV.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.grdInputCSV.ShowCellErrors = False
        Me.grdInputCSV.ShowCellToolTips = False
        Me.grdInputCSV.ShowEditingIcon = False
        Me.grdInputCSV.ShowRowErrors = False
        Me.grdInputCSV.Size = New System.Drawing.Size(1395, 284)
        Me.grdInputCSV.TabIndex = 20
        '
        'colName
        '
        Me.colName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colName.HeaderText = "Original-Feld"
        Me.colName.Name = "colName"
        Me.colName.ReadOnly = True
        Me.colName.Width = 134
        '
        'colCSVName
        '
        Me.colCSVName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colCSVName.HeaderText = "CSV-Feld"
        Me.colCSVName.Name = "colCSVName"
        Me.colCSVName.ReadOnly = True
        Me.colCSVName.Width = 114
        '
        'chkUseMappingFile
        '
        Me.chkUseMappingFile.AutoSize = True
        Me.chkUseMappingFile.Location = New System.Drawing.Point(14, 92)
        Me.chkUseMappingFile.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkUseMappingFile.Name = "chkUseMappingFile"
        Me.chkUseMappingFile.Size = New System.Drawing.Size(440, 24)
        Me.chkUseMappingFile.TabIndex = 19
        Me.chkUseMappingFile.Text = "Spalten-Namen-Mapping aus folgender Datei verwenden:"
        Me.chkUseMappingFile.UseVisualStyleBackColor = True
        '
        'cmdSelectMapping
        '
        Me.cmdSelectMapping.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSelectMapping.Location = New System.Drawing.Point(1364, 128)
        Me.cmdSelectMapping.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmdSelectMapping.Name = "cmdSelectMapping"
        Me.cmdSelectMapping.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmdSelectMapping.Size = New System.Drawing.Size(45, 32)
        Me.cmdSelectMapping.TabIndex = 18
        Me.cmdSelectMapping.Text = "..."
        Me.cmdSelectMapping.UseVisualStyleBackColor = True
        '
        'txtMappingfile
        '
        Me.txtMappingfile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMappingfile.Location = New System.Drawing.Point(14, 128)
        Me.txtMappingfile.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtMappingfile.Name = "txtMappingfile"
        Me.txtMappingfile.Size = New System.Drawing.Size(1352, 26)
        Me.txtMappingfile.TabIndex = 16
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(9, 25)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(263, 20)
        Me.Label13.TabIndex = 15
        Me.Label13.Text = "Trennzeichen zwischen den Feldern"
        '
        'txtValueSeparatorCSVIn
        '
        Me.txtValueSeparatorCSVIn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValueSeparatorCSVIn.Location = New System.Drawing.Point(14, 52)
        Me.txtValueSeparatorCSVIn.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtValueSeparatorCSVIn.Name = "txtValueSeparatorCSVIn"
        Me.txtValueSeparatorCSVIn.Size = New System.Drawing.Size(43, 26)
        Me.txtValueSeparatorCSVIn.TabIndex = 14
        '
        'MenuStrip1
        '
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DateiToolStripMenuItem, Me.ToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(9, 3, 0, 3)
        Me.MenuStrip1.Size = New System.Drawing.Size(1488, 35)
        Me.MenuStrip1.TabIndex = 10
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'DateiToolStripMenuItem
        '
        Me.DateiToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AlleEinträgeLöschenToolStripMenuItem, Me.ToolStripMenuItem2, Me.BeendenToolStripMenuItem})
        Me.DateiToolStripMenuItem.Name = "DateiToolStripMenuItem"
        Me.DateiToolStripMenuItem.Size = New System.Drawing.Size(65, 29)
        Me.DateiToolStripMenuItem.Text = "Datei"
        '
        'AlleEinträgeLöschenToolStripMenuItem
        '
        Me.AlleEinträgeLöschenToolStripMenuItem.Name = "AlleEinträgeLöschenToolStripMenuItem"
        Me.AlleEinträgeLöschenToolStripMenuItem.Size = New System.Drawing.Size(259, 30)
        Me.AlleEinträgeLöschenToolStripMenuItem.Text = "Alle Einträge löschen"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(256, 6)
        '
        'BeendenToolStripMenuItem
        '
        Me.BeendenToolStripMenuItem.Name = "BeendenToolStripMenuItem"
        Me.BeendenToolStripMenuItem.Size = New System.Drawing.Size(259, 30)
        Me.BeendenToolStripMenuItem.Text = "Beenden"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HilfeToolStripMenuItem, Me.mnuChangelog, Me.ProtokollÖffnenToolStripMenuItem, Me.ShipcloudÖffnenToolStripMenuItem, Me.NeueVersionInstallierenToolStripMenuItem, Me.ToolStripMenuItem3, Me.ÜberCSV2ShipcloudToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(32, 29)
        Me.ToolStripMenuItem1.Text = "?"
        '
        'HilfeToolStripMenuItem
        '
        Me.HilfeToolStripMenuItem.Name = "HilfeToolStripMenuItem"
        Me.HilfeToolStripMenuItem.Size = New System.Drawing.Size(288, 30)
        Me.HilfeToolStripMenuItem.Text = "Hilfe"
        '
        'mnuChangelog
        '
        Me.mnuChangelog.Name = "mnuChangelog"
        Me.mnuChangelog.Size = New System.Drawing.Size(288, 30)
        Me.mnuChangelog.Text = "Changelog"
        '
        'ProtokollÖffnenToolStripMenuItem
        '
        Me.ProtokollÖffnenToolStripMenuItem.Name = "ProtokollÖffnenToolStripMenuItem"
        Me.ProtokollÖffnenToolStripMenuItem.Size = New System.Drawing.Size(288, 30)
        Me.ProtokollÖffnenToolStripMenuItem.Text = "Protokoll öffnen"
        '
        'ShipcloudÖffnenToolStripMenuItem
        '
        Me.ShipcloudÖffnenToolStripMenuItem.Name = "ShipcloudÖffnenToolStripMenuItem"
        Me.ShipcloudÖffnenToolStripMenuItem.Size = New System.Drawing.Size(288, 30)
        Me.ShipcloudÖffnenToolStripMenuItem.Text = "Shipcloud öffnen..."
        '
        'NeueVersionInstallierenToolStripMenuItem
        '
        Me.NeueVersionInstallierenToolStripMenuItem.Name = "NeueVersionInstallierenToolStripMenuItem"
        Me.NeueVersionInstallierenToolStripMenuItem.Size = New System.Drawing.Size(288, 30)
        Me.NeueVersionInstallierenToolStripMenuItem.Text = "Neue Version installieren"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(285, 6)
        '
        'ÜberCSV2ShipcloudToolStripMenuItem
        '
        Me.ÜberCSV2ShipcloudToolStripMenuItem.Name = "ÜberCSV2ShipcloudToolStripMenuItem"
        Me.ÜberCSV2ShipcloudToolStripMenuItem.Size = New System.Drawing.Size(288, 30)
        Me.ÜberCSV2ShipcloudToolStripMenuItem.Text = "Über ShipcloudMCC"
        '
        'TimerUpdateCheck
        '
        Me.TimerUpdateCheck.Enabled = True
        Me.TimerUpdateCheck.Interval = 360000
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.cmdOpenRefScan)
        Me.GroupBox10.Controls.Add(Me.chkScanmode)
        Me.GroupBox10.Controls.Add(Me.txtReferenznummer)
        Me.GroupBox10.Location = New System.Drawing.Point(6, 993)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(704, 50)
        Me.GroupBox10.TabIndex = 15
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Referenz-Nummern-Scan"
        '
        'cmdOpenRefScan
        '
        Me.cmdOpenRefScan.Location = New System.Drawing.Point(599, 12)
        Me.cmdOpenRefScan.Name = "cmdOpenRefScan"
        Me.cmdOpenRefScan.Size = New System.Drawing.Size(99, 39)
        Me.cmdOpenRefScan.TabIndex = 16
        Me.cmdOpenRefScan.Text = "Suchen"
        Me.cmdOpenRefScan.UseVisualStyleBackColor = True
        '
        'chkScanmode
        '
        Me.chkScanmode.AutoSize = True
        Me.chkScanmode.Location = New System.Drawing.Point(16, 20)
        Me.chkScanmode.Name = "chkScanmode"
        Me.chkScanmode.Size = New System.Drawing.Size(125, 24)
        Me.chkScanmode.TabIndex = 15
        Me.chkScanmode.Text = "Scan-Modus"
        Me.chkScanmode.UseVisualStyleBackColor = True
        '
        'txtReferenznummer
        '
        Me.txtReferenznummer.Location = New System.Drawing.Point(203, 18)
        Me.txtReferenznummer.Name = "txtReferenznummer"
        Me.txtReferenznummer.Size = New System.Drawing.Size(369, 26)
        Me.txtReferenznummer.TabIndex = 14
        '
        'lblInfo
        '
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(0, 26)
        '
        'frmCSV2Shipcloud
        '
        Me.AcceptButton = Me.cmdOpenRefScan
        Me.AutoScaleDimensions = New System.Drawing.SizeF(144.0!, 144.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1488, 1077)
        Me.Controls.Add(Me.GroupBox10)
        Me.Controls.Add(Me.tabTabmain)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = False
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MinimumSize = New System.Drawing.Size(1501, 1107)
        Me.Name = "frmCSV2Shipcloud"
        Me.Text = "Shipcloud MultiCarrierClient"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.tabTabmain.ResumeLayout(False)
        Me.tabLabel.ResumeLayout(False)
        CType(Me.grdLabels, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShippingsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSetShippings, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabProtokoll.ResumeLayout(False)
        CType(Me.lstBoxLog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabKonfiguration.ResumeLayout(False)
        Me.tabControlKonfiguration.ResumeLayout(False)
        Me.tabKonfigurationGrundeinstellungen.ResumeLayout(False)
        Me.gbAdressprüfung.ResumeLayout(False)
        Me.gbAdressprüfung.PerformLayout()
        Me.GroupBoxLicense.ResumeLayout(False)
        Me.GroupBoxLicense.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tabKonfigurationVerarbeitungsoptionen.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.grpDruckoptionen.ResumeLayout(False)
        Me.grpDruckoptionen.PerformLayout()
        Me.grpVerarbeitungsoptionen.ResumeLayout(False)
        Me.grpVerarbeitungsoptionen.PerformLayout()
        Me.tabKonfigurationCSV.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.grdInputCSV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
