Imports System.Threading
Imports System.Windows.Forms
Imports System.IO
Imports System.Deployment.Application
Imports System.Net.Mail
Imports System.Drawing.Printing
Imports Kent.Boogaart.KBCsv
Imports RestSharp
Imports CSV2Shipcloud.Shipcloud_API
Imports System.Data.SqlClient
Imports Google.Maps
Imports Google.Maps.Geocoding

Partial Public Class frmCSV2Shipcloud
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Ändert Farbe eines einzelnen Feldes in der Tabellenansicht
    ''' </summary>
    Public Sub ColorGridValue(ByVal id As String, ByVal Col As String, ByVal myColor As Color)
        ' The loop does not stop at the first match, so every row whose ID cell equals id gets the
        ' colour. Only the cell style changes; CheckRow sets the back colour of the cells it
        ' checks again on its next pass.
        For Each row As DataGridViewRow In Me.grdLabels.Rows

            If row.Cells("ID").Value = id Then
                row.Cells(Col).Style.BackColor = myColor
            End If
        Next

    End Sub

    ''' <summary>
    ''' Ruft Script für eigene Nachbehandlung auf
    ''' </summary>
    Private Sub OwnScript(ByVal LabelPDF As String, ByVal TrackNr As String, Referenz As String, ByVal Carrier As String, ByVal TrackingURL As String, ByVal FirstName As String, ByVal LastName As String, ByVal Company As String)
        ' The values are joined without separators, so this log line is only a rough trace of what
        ' the script receives.
        Log("OwnScript: " & LabelPDF & TrackNr & Referenz & Carrier & TrackingURL & FirstName & LastName & Company, LogType.Log_Info)

        Dim myScript As String
        Dim myParam As String
        ' The program path gets the raw values and the parameters get escaped ones. Each
        ' placeholder is replaced wherever it occurs, and text without placeholders passes through
        ' unchanged.
        myScript = Me.txtOwnScriptProgram.Text.Replace("%LABELPDF%", LabelPDF).Replace("%TRACKNR%", TrackNr).Replace("%REFERENZ%", Referenz).Replace("%CARRIER%", Carrier).Replace("%TRACKINGURL%", TrackingURL).Replace("%FIRSTNAME%", FirstName).Replace("%LASTNAME%", LastName).Replace("%COMPANY%", Company)
        myParam = Me.txtOwnScriptParam.Text.Replace("%LABELPDF%", EscapeArgumentValue(LabelPDF)).Replace("%TRACKNR%", EscapeArgumentValue(TrackNr)).Replace("%REFERENZ%", EscapeArgumentValue(Referenz)).Replace("%CARRIER%", EscapeArgumentValue(Carrier)).Replace("%TRACKINGURL%", EscapeArgumentValue(TrackingURL)).Replace("%FIRSTNAME%", EscapeArgumentValue(FirstName)).Replace("%LASTNAME%", EscapeArgumentValue(LastName)).Replace("%COMPANY%", EscapeArgumentValue(Company))


        ' Asynchronous mode hands the command to Shell and returns at once. Synchronous mode
        ' blocks for up to OwnScriptTimeout milliseconds, and after that ShellandWait kills the
        ' process.
        If Me.rdiOwnScriptAsync.Checked = True Then
            Log("Eigenes Script Async: " & myScript & " " & myParam, LogType.Log_Info)
            ' Program and parameters are joined by a single space into one command line.
            Shell(myScript & " " & myParam)
        Else
            Log("Eigenes Script Sync: " & myScript & " " & myParam, LogType.Log_Info)
            ' The timeout comes from the saved setting, which txtTimeoutOwnScript_LostFocus only
            ' accepts at 1000 ms or more.
            ShellandWait(myScript, myParam, My.Settings.OwnScriptTimeout)
        End If


    End Sub

    ''' <summary>
    ''' Maskiert Anführungszeichen und abschließende Backslashes eines Wertes für die Kommandozeile
    ''' </summary>
    Private Shared Function EscapeArgumentValue(ByVal value As String) As String
        ' Nothing and the empty string are returned as they are, so the regex calls never see
        ' Nothing.
        If String.IsNullOrEmpty(value) Then
            Return value
        End If
        ' Each quote, together with the run of backslashes before it, is rewritten with that run
        ' doubled and a backslash added before the quote. Example: a"b becomes a\"b, and a\"b
        ' becomes a\\\"b, so the quote stays a literal character in the parsed argument.
        Dim escaped As String = System.Text.RegularExpressions.Regex.Replace(value, "(\\*)""", "$1$1\""")
        ' Trailing backslashes are doubled, for example C:\out\ becomes C:\out\\. If the parameter
        ' template wraps the placeholder in quotes, the closing quote is then not taken as
        ' escaped.
        Return System.Text.RegularExpressions.Regex.Replace(escaped, "(\\+)$", "$1$1")
    End Function

    ''' <summary>
    ''' Startet Scanvorgang
    ''' </summary>
    Sub EnableTimer()
        Log("EnableTimer()", LogType.Log_Debug)
        Try
            ' When CheckConfig fails it has already shown a message and switched to the
            ' configuration tab, so the timer simply stays stopped.
            If CheckConfig() Then

                ' The interval is set before Start so the first tick already uses the saved value.
                Me.TimerScandir.Interval = My.Settings.ScanInterval
                lblStatus.Text = "Status: Scan läuft"
                TimerScandir.Start()
                ' Only one of the start and stop buttons is visible at a time, and that shows the
                ' scan state.
                Me.cmdStartWorker.Visible = False
                Me.cmdStopWorker.Visible = True
                Me.ToolStripProgressBar1.Enabled = True
                ' Marquee style animates by itself; DisableTimer switches back to Blocks and
                ' resets the value.
                Me.ToolStripProgressBar1.Style = ProgressBarStyle.Marquee
            End If
        Catch ex As Exception
            ' Any exception raised while validating or starting is only logged, and the scan stays
            ' off.
            Log("Error EnableTimer() " & ex.Message, LogType.Log_Error)
        End Try
    End Sub

    ''' <summary>
    ''' Stoppt Scanvorgang
    ''' </summary>
    Sub DisableTimer()
        ' This can be called while the timer is already stopped, for example from the About menu,
        ' and it only resets the UI again.
        Log("DisableTimer()", LogType.Log_Debug)
        lblStatus.Text = "Status: Gestoppt"
        TimerScandir.Stop()
        Me.cmdStartWorker.Visible = True
        Me.cmdStopWorker.Visible = False
        Me.ToolStripProgressBar1.Style = ProgressBarStyle.Blocks
        Me.ToolStripProgressBar1.Enabled = False
        Me.ToolStripProgressBar1.Value = 0
    End Sub


    ''' <summary>
    ''' Startet Anzeige Fortschrittsbalken
    ''' </summary>
    Private Sub TimerProgress_Tick(sender As Object, e As EventArgs) Handles TimerProgress.Tick
        ' The value wraps back to 0 after reaching Maximum, so the bar cycles endlessly.
        If (Me.ToolStripProgressBar1.Value < Me.ToolStripProgressBar1.Maximum) Then
            Me.ToolStripProgressBar1.Value += 1
        Else
            Me.ToolStripProgressBar1.Value = 0
        End If
    End Sub

    ''' <summary>
    ''' Wählt Arbeitsverzeichnis aus
    ''' </summary>
    Private Sub cmdArbeitsverzeichnis_Click(sender As Object, e As EventArgs) Handles cmdArbeitsverzeichnis.Click
        Try
            ' Any exception while pre-setting the start folder is swallowed, and the dialog then
            ' opens without it.
            Me.FolderBrowserDialog1.SelectedPath = Me.txtArbeitsverzeichnis.Text
        Catch ex As Exception

        End Try
        If Me.FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            Me.txtArbeitsverzeichnis.Text = FolderBrowserDialog1.SelectedPath
            ' Assigning the text box also raises TextChanged, which writes the same setting again.
            My.Settings.Arbeitsverzeichnis = Me.txtArbeitsverzeichnis.Text
        End If
    End Sub

    ''' <summary>
    ''' Automatisches Speichern des Wertes
    ''' </summary>
    Private Sub txtArbeitsverzeichnis_TextChanged(sender As Object, e As EventArgs) Handles txtArbeitsverzeichnis.TextChanged
        ' Every keystroke updates the in-memory setting. No Save call is made here.
        My.Settings.Arbeitsverzeichnis = Me.txtArbeitsverzeichnis.Text
    End Sub

    ''' <summary>
    ''' Automatisches Speichern des Wertes
    ''' </summary>
    Private Sub chkAutostart_CheckedChanged(sender As Object, e As EventArgs) Handles chkAutostart.CheckedChanged
        ' The effect is the same as assigning the Checked value directly.
        If Me.chkAutostart.Checked Then
            My.Settings.Autostart = True
        Else
            My.Settings.Autostart = False
        End If
    End Sub

    ''' <summary>
    ''' Startet manuel Scanvorgang
    ''' </summary>
    Private Sub cmdStartWorker_Click(sender As Object, e As EventArgs) Handles cmdStartWorker.Click
        Log("cmdStartWorker_Click", LogType.Log_Debug)
        ' EnableTimer validates the configuration before anything starts.
        EnableTimer()
    End Sub

    ''' <summary>
    ''' Stoppt manuel Scanvorgang
    ''' </summary>
    Private Sub cmdStopWorker_Click(sender As Object, e As EventArgs) Handles cmdStopWorker.Click
        Log("cmdStopWorker_Click", LogType.Log_Debug)
        DisableTimer()
    End Sub

    ''' <summary>
    ''' Prüft API und Carrier
    ''' </summary>
    Function CheckAPI() As Boolean
        Log("CheckAPI", LogType.Log_Debug)
        ' A new carrier object replaces the previous one, and the list is cleared first. A failed
        ' check therefore leaves the carrier list empty, which EditRow treats as not yet checked.
        myShipcloudCarrier = New Shipcloud_Carriers
        Me.lstCarrier.Items.Clear()

        ' Each carrier adds one list item holding its name, with the display name as a sub-item.
        If myShipcloudCarrier.GetAvailableCarriers() Then
            For Each myCarrier In myShipcloudCarrier.Carriers
                Me.lstCarrier.Items.Add(myCarrier("name")).SubItems.Add(myCarrier("display_name"))
                Log(myCarrier("name"), LogType.Log_Debug)
                Log(myCarrier("display_name"), LogType.Log_Debug)
            Next
            Return True
        Else
            ' The message shows the error text the carrier object collected during the failed
            ' request.
            Call MsgBox("Fehler bei der Prüfung:" & vbNewLine & myShipcloudCarrier.ErrorString, MsgBoxStyle.Exclamation)
            Return False
        End If
    End Function

    ''' <summary>
    ''' Prüft Werte der Konfiguration
    ''' </summary>
    Private Function CheckConfig() As Boolean
        ' The checks run in a fixed order and stop at the first failure, which shows a message,
        ' opens the configuration tab and returns False. Local settings come first and the API
        ' call comes last.
        If My.Settings.APIKey.Trim.Length = 0 Then
            MsgBox("API Schlüssel fehlt!", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
            Me.tabTabmain.SelectedTab = Me.tabKonfiguration
            Return False
        ElseIf My.Settings.Ausgabeverzeichnis.Trim.Length = 0 Then
            MsgBox("Ausgabeverzeichnis fehlt!", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
            Me.tabTabmain.SelectedTab = Me.tabKonfiguration
            Return False
        ElseIf My.Settings.Eingabeverzeichnis.Trim.Length = 0 Then
            MsgBox("Eingabeverzeichnis fehlt!", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
            Me.tabTabmain.SelectedTab = Me.tabKonfiguration
            Return False
        ElseIf My.Settings.Arbeitsverzeichnis.Trim.Length = 0 Then
            MsgBox("Ablageverzeichnis fehlt!", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
            Me.tabTabmain.SelectedTab = Me.tabKonfiguration
            Return False

        ElseIf Not IO.Directory.Exists(My.Settings.Eingabeverzeichnis) Then
            MsgBox("Eingabeverzeichnis existiert nicht!", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
            Me.tabTabmain.SelectedTab = Me.tabKonfiguration
            Return False
        ElseIf Not IO.Directory.Exists(My.Settings.Arbeitsverzeichnis) Then
            MsgBox("Ablageverzeichnis existiert nicht!", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
            Me.tabTabmain.SelectedTab = Me.tabKonfiguration
            Return False
        ElseIf Me.rdiDruckerwahl.Checked And Me.lstPrinters.SelectedIndex < 0 Then
            MsgBox("Bitte Drucker auswählen oder Konfiguration ändern!", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
            Me.tabTabmain.SelectedTab = Me.tabKonfiguration
            Return False
        ElseIf CDbl(Me.txtScanInterval.Text) < 1000 Then
            MsgBox("Scanintervall muss mindestens 1000 ms sein!", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
            Me.tabTabmain.SelectedTab = Me.tabKonfiguration
            Return False

        ElseIf Not CheckAPI() Then
            Me.tabTabmain.SelectedTab = Me.tabKonfiguration
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Verarbeitet Klick auf Grid, Öffnet Label, wenn verfügbar oder Editdialog
    ''' </summary>
    Private Sub grdLabels_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdLabels.CellDoubleClick
        ' Header cells report a row index of -1 and are ignored.
        If e.RowIndex >= 0 Then
            ' Any non-empty path opens the file through the shell with its associated program.
            ' Note the different threshold from print and delete, which need more than 10
            ' characters.
            If Me.grdLabels.Rows(e.RowIndex).Cells("Label_Path").Value.ToString.Length > 0 Then
                Try
                    Process.Start(Me.grdLabels.Rows(e.RowIndex).Cells("Label_Path").Value.ToString)
                Catch ex As Exception
                    Log(ex.Message, LogType.Log_Error)
                End Try
            Else
                EditRow(e.RowIndex)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Editieren einer einzelnen Zeile zum späteren Versand
    ''' </summary>
    Sub EditRow(ByVal RowIndex As Long)
        ' The row comes from the bound DataRowView, so edits made in the dialog go straight into
        ' the dataset row.
        Dim myRow As DataRow = CType(Me.grdLabels.Rows(CInt(RowIndex)).DataBoundItem, DataRowView).Row
        Dim mywasEnabled As Boolean = False

        'Deaktiviere Timer, Benutzer soll Bestellungen erst bei Bedarf anlegen
        If Me.TimerScandir.Enabled Then
            mywasEnabled = True
            DisableTimer()
        End If


        'Bestelldialog aufrufen
        If Me.lstCarrier.Items.Count = 0 Then
            ' An empty carrier list means no successful API check has run yet. CheckConfig tries
            ' one before the dialog opens, and its result is not used.
            CheckConfig()
        End If
        ' Using disposes the edit form once ShowDialog returns.
        Using myShipcloudAuftrag As New frmEdit(myRow)
            myShipcloudAuftrag.ShowDialog()
        End Using
        ' AcceptChanges commits the dialog's edits in the dataset before the shipment is created.
        DataSetShippings.AcceptChanges()

        'Neuen Auftrag anlegen, wenn alles in Ordnung
        If myRow("CreateNow") = True Then
            ' A shipment is created only when the row's CreateNow value is True after the dialog
            ' closes.
            CreateShippingFromRow(myRow)
        End If


        'Tabelle neu zeichnen
        Refresh()

        'Prüfe Liste
        CheckTable()

        'Scanner wieder aktivieren
        If mywasEnabled Then
            ' EnableTimer runs CheckConfig again, so the timer restarts only if the configuration
            ' is still valid.
            EnableTimer()
        End If

        'Write file just in case - any changes have been lost? Write it again here... 
        Try
            ' CheckTable has already saved, so this writes the same table a second time.
            Me.DataSetShippings.WriteXml(GetShippingsXMLPath())
        Catch ex As Exception
            Log("Fehler, Tabelle konnte nicht gespeichert werden:" & ex.Message, LogType.Log_Error)
        End Try

    End Sub

    ''' <summary>
    ''' Automatisches Speichern des Wertes
    ''' </summary>
    Private Sub chkAutoOpen_CheckedChanged(sender As Object, e As EventArgs) Handles chkAutoOpen.CheckedChanged
        ' The value changes only in memory here, like the other auto-save handlers.
        My.Settings.AutoOpen = Me.chkAutoOpen.Checked
    End Sub

    ''' <summary>
    ''' Aufruf API Prüfung
    ''' </summary>
    Private Sub cmdCheckApi_Click(sender As Object, e As EventArgs) Handles cmdCheckApi.Click
        CheckAPI()
    End Sub

    ''' <summary>
    ''' Automatisches Speichern des Wertes
    ''' </summary>
    Private Sub chkAutodruck_CheckedChanged(sender As Object, e As EventArgs) Handles chkAutodruck.CheckedChanged
        My.Settings.AutoPrint = Me.chkAutodruck.Checked

    End Sub


    ''' <summary>
    ''' Befüllen der Druckerauswahl
    ''' </summary>
    Private Sub PopulateInstalledPrintersCombo()
        ' Add list of installed printers found to the combo box.
        ' The pkInstalledPrinters string will be used to provide the display string.
        Dim i As Integer
        Dim pkInstalledPrinters As String

        ' SelectedIndex = i relies on the list index matching the loop index, which holds when the
        ' list starts empty.
        For i = 0 To PrinterSettings.InstalledPrinters.Count - 1
            pkInstalledPrinters = PrinterSettings.InstalledPrinters.Item(i)
            Me.lstPrinters.Items.Add(pkInstalledPrinters)

            ' Look up the user's default printer setting.
            If pkInstalledPrinters = My.Settings.SelectedPrinter Then
                Me.lstPrinters.SelectedIndex = i
            End If
        Next i

    End Sub

    Private Sub lstPrinters_LostFocus(sender As Object, e As EventArgs) Handles lstPrinters.LostFocus
        ' Save the user's default printer setting.
        If Me.lstPrinters.SelectedIndex > -1 Then
            ' The printer is saved when the list loses focus, not when the selection changes.
            My.Settings.SelectedPrinter = Me.lstPrinters.Items(Me.lstPrinters.SelectedIndex).ToString
        End If
    End Sub

    Private Sub rdiDruckDefault_CheckedChanged(sender As Object, e As EventArgs) Handles rdiDruckDefault.CheckedChanged
        If Me.rdiDruckDefault.Checked Then
            ' PrintSetting values are 0 for the default printer, 1 for the print dialog, 2 for the
            ' chosen printer and 3 for a custom command. Only the radio button that becomes
            ' checked writes its value.
            My.Settings.PrintSetting = 0
        End If

    End Sub

    Private Sub rdiDruckdialog_CheckedChanged(sender As Object, e As EventArgs) Handles rdiDruckdialog.CheckedChanged
        If Me.rdiDruckdialog.Checked Then
            My.Settings.PrintSetting = 1
        End If

    End Sub

    Private Sub rdiDruckerwahl_CheckedChanged(sender As Object, e As EventArgs) Handles rdiDruckerwahl.CheckedChanged
        If Me.rdiDruckerwahl.Checked Then
            My.Settings.PrintSetting = 2
        End If

    End Sub

    ''' <summary>
    ''' Drucken eines Dokumentes
    ''' </summary>
    Public Sub PrintDoc(MyDoc As String)

        ' Modes 0 to 2 run the external PDF program with the quoted file and PrinterOption as
        ' print settings. Any value outside 0 to 3 prints nothing.
        If My.Settings.PrintSetting = 0 Then
            Log("Ausdruck zum Standarddrucker", LogType.Log_Info)
            ' This waits at most 30 s (30000 ms) before the process is killed.
            ShellandWait("SumatraPDF.exe", Chr(34) & MyDoc & Chr(34) & " -print-to-default -exit-when-done -print-settings " & Chr(34) & My.Settings.PrinterOption & Chr(34), 30000)

        ElseIf My.Settings.PrintSetting = 1 Then
            Log("Ausdruck mit Druckdialog", LogType.Log_Info)
            ' The dialog needs user input, so the timeout is 600000 ms, which is 10 minutes.
            ShellandWait("SumatraPDF.exe", Chr(34) & MyDoc & Chr(34) & " -print-dialog -exit-when-done -print-settings " & Chr(34) & My.Settings.PrinterOption & Chr(34), 600000)

        ElseIf My.Settings.PrintSetting = 2 Then
            Log("Ausdruck zu " & My.Settings.SelectedPrinter, LogType.Log_Info)
            ' The printer name is quoted because it can contain spaces.
            ShellandWait("SumatraPDF.exe", Chr(34) & MyDoc & Chr(34) & " -print-to " & Chr(34) & My.Settings.SelectedPrinter & Chr(34) & " -exit-when-done -print-settings " & Chr(34) & My.Settings.PrinterOption & Chr(34), 30000)
        ElseIf My.Settings.PrintSetting = 3 Then
            Log("Ausdruck mit " & My.Settings.PrintCustom, LogType.Log_Info)
            ' The raw path is inserted without quoting or escaping. Shell does not wait, so this
            ' mode returns at once.
            Shell(My.Settings.PrintCustom.Replace("%LABELPDF%", MyDoc))
        End If

    End Sub

    Function EvalVars(strEval As String, LabelPDF As String) As String
        Dim myString As String

        ' Only %LABELPDF% is replaced; all other text is returned unchanged.
        myString = strEval.Replace("%LABELPDF%", LabelPDF)

        Return myString

    End Function

    ''' <summary>
    ''' Startet Prozess und wartet auf Beendigung
    ''' </summary>
    Sub ShellandWait(ProcessPath As String, Arguments As String, Timeout As Integer)
        Dim myProcess As Process
        Try

            Log("Starte Prozess: " & ProcessPath & " " & Arguments, LogType.Log_Info)
            Me.lblStatus.Text = "Ausdruck gestartet! Bitte warten..."
            myProcess = New Process()
            myProcess.StartInfo.FileName = ProcessPath
            ' The process runs with a hidden window.
            myProcess.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
            myProcess.StartInfo.Arguments = Arguments
            myProcess.Start()
            ' WaitForExit returns False when Timeout milliseconds pass, and only then is the
            ' process killed. The calling thread is blocked for the whole wait.
            If Not myProcess.WaitForExit(Timeout) Then
                Log("Warnung Timeout überschritten! " & CStr(Timeout), LogType.Log_Info)
                myProcess.Kill()
            End If
            ' Close releases the process handle; it does not end the process.
            myProcess.Close()

        Catch ex As Exception
            ' A start failure, such as an executable that cannot be found, is only logged, and the
            ' caller carries on.
            Log("Fehler: Prozess konnte nicht gestartet werden " & ProcessPath & " - " & ex.Message, LogType.Log_Error)
        End Try

        ' The status text is set after every call, whether or not the scan timer is running.
        Me.lblStatus.Text = "Scan läuft"
    End Sub

    ''' <summary>
    ''' Aktualisiert die Einstellungen, wenn neue zur Verfügung stehen
    ''' </summary>
    Public Sub UpgradeMySetings()
        Log("UpgradeMySetings", LogType.Log_Debug)
        Try

            ' Upgrade copies settings from the previously installed version. The flag is then
            ' cleared and saved, so this block runs once.
            If My.Settings.MustUpgrade Then
                'First time application is launched so you can  
                'automatically pass over prior saved settings.  
                Log("My.Settings.MustUpgrade = True", LogType.Log_Debug)
                My.Settings.Upgrade()
                My.Settings.MustUpgrade = False
                My.Settings.Save()
            End If
            Try
                'Prüfe auf neue Einstellungen in der aktuellen Version  
                If My.Settings.SettingsVersion <> Application.ProductVersion Then
                    My.Settings.Upgrade()
                    My.Settings.SettingsVersion = Application.ProductVersion
                    My.Settings.Save()
                End If

            Catch ex As Exception
                'Fehler beim Auslesen der Version?
                My.Settings.Upgrade()
                ' If reading or comparing the version throws, the same upgrade steps run without
                ' condition.
                My.Settings.SettingsVersion = Application.ProductVersion
                My.Settings.Save()

            End Try

        Catch ex As Exception
            ' Any failure in the upgrade steps is logged, and startup continues with whatever
            ' settings are loaded.
            Log("Fehler bei UpgradeMySetings() " & ex.Message, LogType.Log_Error)
        End Try

    End Sub


    Private Sub cmbPrintOption_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPrintOption.SelectedIndexChanged
        ' The combo box text is stored as it is and is later passed to the print command.
        My.Settings.PrinterOption = Me.cmbPrintOption.Text

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

        ' These are the print option values offered in cmbPrintOption, explained in German.
        MsgBox("compat: Druckt als Bild" & vbCrLf & "fit: Auf Ausgabegrösse anpassen" & vbCrLf & "shrink: Verkleinern" & vbCrLf & "noscale: Keine Grössenanpassungen")

    End Sub

    Private Sub rdiDruckCustom_CheckedChanged(sender As Object, e As EventArgs) Handles rdiDruckCustom.CheckedChanged
        If Me.rdiDruckCustom.Checked Then
            My.Settings.PrintSetting = 3
        End If

    End Sub

    Private Sub txtDruckCustom_LostFocus(sender As Object, e As EventArgs) Handles txtDruckCustom.LostFocus
        ' The custom command is saved when the box loses focus. Its %LABELPDF% is replaced in
        ' PrintDoc.
        My.Settings.PrintCustom = Me.txtDruckCustom.Text

    End Sub

    Private Sub txtScanInterval_LostFocus(sender As Object, e As EventArgs) Handles txtScanInterval.LostFocus
        ' AndAlso makes sure Int only sees numeric text. Int truncates, so "999.9" is rejected,
        ' while "1000.7" passes and CInt stores 1001.
        If IsNumeric(Me.txtScanInterval.Text) AndAlso Int(Me.txtScanInterval.Text) >= 1000 Then
            My.Settings.ScanInterval = CInt(Me.txtScanInterval.Text)
        Else
            MsgBox("Bitte Zeit > 1000 ms eingeben", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
            ' Invalid input is replaced with 1000 and focus returns to the box, so the user has to
            ' confirm a valid value.
            Me.txtScanInterval.Text = CStr(1000)
            Me.txtScanInterval.Focus()
        End If

    End Sub

    Private Sub rdiOwnScriptAsync_CheckedChanged(sender As Object, e As EventArgs) Handles rdiOwnScriptAsync.CheckedChanged
        ' This writes 0 on every CheckedChanged of this button, whether it became checked or
        ' unchecked.
        My.Settings.OwnScriptSync = 0
    End Sub

    Private Sub rdiOwnScriptSync_CheckedChanged(sender As Object, e As EventArgs) Handles rdiOwnScriptSync.CheckedChanged
        My.Settings.OwnScriptSync = 1
    End Sub

    Private Sub txtTimeoutOwnScript_LostFocus(sender As Object, e As EventArgs) Handles txtTimeoutOwnScript.LostFocus
        ' The same rule as for the scan interval applies here: numeric and at least 1000 ms.
        If IsNumeric(Me.txtTimeoutOwnScript.Text) AndAlso Int(Me.txtTimeoutOwnScript.Text) >= 1000 Then
            My.Settings.OwnScriptTimeout = CInt(Me.txtTimeoutOwnScript.Text)
        Else
            MsgBox("Bitte Zeit > 1000 ms eingeben", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
            Me.txtTimeoutOwnScript.Text = CStr(1000)
            Me.txtTimeoutOwnScript.Focus()
        End If

    End Sub

    Private Sub chkOwnScript_CheckedChanged(sender As Object, e As EventArgs) Handles chkOwnScript.CheckedChanged
        My.Settings.UseOwnScript = Me.chkOwnScript.Checked
    End Sub

    Private Sub txtOwnScriptParam_LostFocus(sender As Object, e As EventArgs) Handles txtOwnScriptParam.LostFocus
        My.Settings.OwnScriptParam = Me.txtOwnScriptParam.Text

    End Sub

    Private Sub txtOwnScriptProgram_LostFocus(sender As Object, e As EventArgs) Handles txtOwnScriptProgram.LostFocus
        My.Settings.OwnScript = Me.txtOwnScriptProgram.Text
    End Sub

    Private Sub grdLabels_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdLabels.CellContentClick
        Try
            Log("grdLabels_CellContentClick", LogType.Log_Debug)

            ' Only clicks in the Tracking_Number column open the row's Tracking_URL through the
            ' shell. Any exception, such as a missing URL, is swallowed silently.
            If Me.grdLabels.Columns(e.ColumnIndex).Name = "Tracking_Number" Then
                Process.Start(Me.grdLabels.Rows(e.RowIndex).Cells("Tracking_URL").Value)
            End If
        Catch ex As Exception

        End Try
    End Sub


    Private Sub chkHoldOnError_CheckedChanged(sender As Object, e As EventArgs) Handles chkHoldOnError.CheckedChanged
        If Me.chkHoldOnError.Checked Then
            My.Settings.HoldOnError = True
        Else
            My.Settings.HoldOnError = False
        End If
    End Sub

    Private Sub BeendenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BeendenToolStripMenuItem.Click
        ' The timer is stopped before closing, so no scan tick runs while the form shuts down.
        DisableTimer()
        Close()
    End Sub

    Private Sub ProtokollÖffnenToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' The relative log file name is resolved against the current working directory.
        Process.Start("csv2shipcloud.log")
    End Sub

    Private Sub HilfeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HilfeToolStripMenuItem.Click
        ' The help page opens in the default browser through the shell.
        Process.Start("https://docs.example/CSV2Shipcloud-Schnittstelle-zu-DHL-Hermes-DPD-GLS-UPS-ueber-CSV-Dateien")

    End Sub


End Class
