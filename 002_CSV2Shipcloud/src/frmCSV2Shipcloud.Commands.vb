' Event handlers and helpers of the main form that turn user input into My.Settings values, keep
' the shipment grid, DataSetShippings and its XML file in step, keep the list of API keys in
' apikeys.txt, and rebuild the field-mapping grid from myMapping. Grid edits, cancellations and
' new shipments all commit with DataSetShippings.AcceptChanges, then write the table with WriteXml
' to GetShippingsXMLPath and call CheckTable. The scan timer is paused while a shipment is edited
' in a modal dialog and restarted afterwards. The API key box and apikeys.txt are rewritten
' together, so after each add or remove the file holds the box's current items.
Imports System.IO
Imports System.Text
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports Google.Maps
Imports Google.Maps.Geocoding
Imports Newtonsoft.Json
Imports CSV2Shipcloud.Sc_Label
Imports CSV2Shipcloud.Sc_Shipping
Imports ShipcloudMCC

Partial Public Class frmCSV2Shipcloud
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Blanks a notification address that matches any entry of the semicolon-separated filter list;
    ''' otherwise the address comes back unchanged.
    ''' </summary>
    Private Function MailFilter(myMail As String) As String
        Log("MailFilter: " & myMail, LogType.Log_Debug)
        Dim result As String = myMail
        Try
            ' The filter list is read from the text box on each call, not from the saved setting,
            ' so a change applies at once.
            Dim Filters() As String = txtMailFilter.Text.Split(";")

            For Each Filter As String In Filters
                Log("Filter: " & Filter, LogType.Log_Info)
                ' Matching is a case-insensitive substring test, and empty entries from ";;" or a
                ' trailing ";" are skipped. Example: filters "Shop;;noreply" and mail
                ' "NoReply-box" lowercase to "noreply" and "noreply-box", so the second entry
                ' matches and the result is "".
                If Filter.Length > 0 AndAlso myMail.ToLower.Contains(Filter.ToLower) Then
                    Log("Filter match: " & myMail & " matches " & Filter, LogType.Log_Info)
                    result = ""
                End If
            Next
            ' Once any entry has matched, later entries that don't match leave the empty result as
            ' it is.
            Return result
        Catch ex As Exception
            Log("MailFilter Fehler: " & ex.Message, LogType.Log_Error)
            ' On any error the original address is returned, so a failed filter never blanks an
            ' address.
            Return myMail
        End Try
    End Function

    Private Sub txtMailFilter_TextChanged(sender As Object, e As EventArgs) Handles txtMailFilter.TextChanged
        My.Settings.FilterMail = txtMailFilter.Text
    End Sub
    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
    End Sub

    'Datenansicht für Sendungen
    Private Sub grdLabels_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles grdLabels.CellEndEdit
        ' Committing each grid edit at once means a later RejectChanges, as after a cancelled new
        ' shipment, can't undo it.
        DataSetShippings.AcceptChanges()
        CheckTable()
    End Sub

    Private Sub grdLabels_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles grdLabels.CellEnter
        ' Entering an editable cell selects its whole row. The row selection is what the cancel
        ' action reads through SelectedRows.
        If Not grdLabels.Rows(e.RowIndex).Cells(e.ColumnIndex).ReadOnly Then
            Me.grdLabels.ClearSelection()
            Me.grdLabels.Rows(e.RowIndex).Selected = True
        End If
    End Sub

    Private Sub grdLabels_ColumnDisplayIndexChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles grdLabels.ColumnDisplayIndexChanged
        SaveColumnOrder()
    End Sub

    Private Sub chkPackstationAuto_CheckedChanged(sender As Object, e As EventArgs) Handles chkPackstationAuto.CheckedChanged
        If chkPackstationAuto.Checked Then
            My.Settings.PackstationAuto = True
        Else
            My.Settings.PackstationAuto = False
        End If

    End Sub

    'Menüeinträge
    Private Sub mnuChangelog_Click(sender As Object, e As EventArgs) Handles mnuChangelog.Click
        Process.Start("Changelog.txt")
    End Sub
    Private Sub chkAskNever_CheckedChanged(sender As Object, e As EventArgs) Handles chkAskNever.CheckedChanged
        SetSettingAskForData()
    End Sub

    ''' <summary>
    ''' Maps the three ask-for-data checkboxes to the setting values 0, 1 and 2. The checks run in
    ''' order, so if more than one box is checked, the last one checked wins.
    ''' </summary>
    Private Sub SetSettingAskForData()
        If chkAskNever.Checked Then
            My.Settings.AskForData = 0
        End If

        If chkAskIfEmpty.Checked Then
            My.Settings.AskForData = 1
        End If

        If chkAskAlways.Checked Then
            My.Settings.AskForData = 2
        End If
    End Sub
    Private Sub chkAskIfEmpty_CheckedChanged(sender As Object, e As EventArgs) Handles chkAskIfEmpty.CheckedChanged
        SetSettingAskForData()
    End Sub
    Private Sub chkAskAlways_CheckedChanged(sender As Object, e As EventArgs) Handles chkAskAlways.CheckedChanged
        SetSettingAskForData()
    End Sub
    ''' <summary>
    ''' Reverse of SetSettingAskForData. It only sets a box to checked and never clears the others.
    ''' </summary>
    Private Sub GetSettingAskForData()
        Select Case My.Settings.AskForData
            Case 0
                chkAskNever.Checked = True
            Case 1
                chkAskIfEmpty.Checked = True
            Case 2
                chkAskAlways.Checked = True
            ' A stored value outside 0 to 2 leaves every checkbox as it is.
            Case Else

        End Select
    End Sub
    Private Sub txtComputerID_MouseClick(sender As Object, e As MouseEventArgs) Handles txtComputerID.MouseClick
        txtComputerID.SelectAll()
    End Sub
    Private Sub cmdCheckLic_Click(sender As Object, e As EventArgs) Handles cmdCheckLic.Click
        CheckFormLicense()
    End Sub
    Private Sub StatusStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles StatusStrip1.ItemClicked

    End Sub
    Private Sub txtValueSeparatorCSVIn_TextChanged(sender As Object, e As EventArgs) Handles txtValueSeparatorCSVIn.TextChanged
        ' Exactly one character is taken, a tab too; empty or multi-character input is rejected.
        If (txtValueSeparatorCSVIn.Text.Length = 1) Then
            My.Settings.ValueSeparatorCSVIn = txtValueSeparatorCSVIn.Text
            My.Settings.Save()
        Else
            ' Setting Text here raises TextChanged again. The second call sees length 1 and saves
            ' ";" a second time. Clearing the box to type a new character also lands here, so ";"
            ' returns and the message shows.
            txtValueSeparatorCSVIn.Text = ";"
            My.Settings.ValueSeparatorCSVIn = ";"
            My.Settings.Save()
            MsgBox("Bitte genau EIN Zeichen als Trennzeichen angeben.", MsgBoxStyle.Exclamation)
        End If

    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        Process.Start("https://www.shipcloud.io/")
    End Sub

    Private Sub LinkLabel2_LinkClicked_1(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Process.Start("https://app.shipcloud.io/de/users/sign_up?plan=basic")
    End Sub

    Private Sub chkOwnScriptBeforeImport_CheckedChanged(sender As Object, e As EventArgs) Handles chkOwnScriptBeforeImport.CheckedChanged
        My.Settings.UseOwnScriptBeforeImport = chkOwnScriptBeforeImport.Checked
    End Sub

    Private Sub txtOwnScriptBeforeImport_LostFocus(sender As Object, e As EventArgs) Handles txtOwnScriptBeforeImport.LostFocus
        My.Settings.OwnScriptBeforeImport = txtOwnScriptBeforeImport.Text
    End Sub

    Private Sub ShipcloudÖffnenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShipcloudÖffnenToolStripMenuItem.Click
        Process.Start("https://www.shipcloud.io/")
    End Sub

    Private Sub chkUseMappingFile_CheckedChanged(sender As Object, e As EventArgs) Handles chkUseMappingFile.CheckedChanged
        If chkUseMappingFile.Checked Then
            My.Settings.UseMapping = True
        Else
            My.Settings.UseMapping = False
        End If

        ' Rebuilds the mapping grid so it matches the new state of the checkbox.
        RefreshMapping()
    End Sub

    Private Sub cmdSelectMapping_Click(sender As Object, e As EventArgs) Handles cmdSelectMapping.Click
        Try
            ' Starts the dialog at the current mapping path. An error from an unusable path is
            ' ignored and the dialog opens without a preset name.
            OpenFileDialog1.FileName = txtMappingfile.Text
        Catch ex As Exception

        End Try

        OpenFileDialog1.Filter = "CSV-Mapping-Datei (*.csv)|*.csv"

        ' Only a confirmed choice updates the text box and the setting and reloads the mapping.
        If ((OpenFileDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK) And OpenFileDialog1.CheckFileExists) Then
            txtMappingfile.Text = OpenFileDialog1.FileName
            My.Settings.MappingFile = txtMappingfile.Text
            RefreshMapping()
        End If
    End Sub

    Private Sub txtMappingfile_LostFocus(sender As Object, e As EventArgs) Handles txtMappingfile.LostFocus
        My.Settings.MappingFile = txtMappingfile.Text
        RefreshMapping()
    End Sub

    ''' <summary>
    ''' Loads or resets myMapping and then redraws grdInputCSV, one row per target field, each
    ''' pairing the API field name with the mapped source name.
    ''' </summary>
    Private Sub RefreshMapping()
        If My.Settings.UseMapping Then
            ' With mapping on, the file is read into the existing myMapping instance instead of a
            ' new one.
            myMapping.ReadMappingFromFile(txtMappingfile.Text)
        Else
            ' With mapping off, any mapping loaded before is dropped in favour of a new default
            ' instance.
            myMapping = New clsMapping()
        End If


        ' Clearing first keeps rows from stacking up over repeated refreshes. The rows below are
        ' always added in this fixed order.
        grdInputCSV.Rows.Clear()
        With grdInputCSV.Rows
            .Add(New Object() {"carrier", myMapping.FN_carrier})
            .Add(New Object() {"package[weight]", myMapping.FN_Package_Weight})
            .Add(New Object() {"package[length]", myMapping.FN_Package_Length})
            .Add(New Object() {"package[width]", myMapping.FN_Package_Width})
            .Add(New Object() {"package[height]", myMapping.FN_Package_Height})
            .Add(New Object() {"date", myMapping.FN_date})
            .Add(New Object() {"reference_number", myMapping.FN_Reference_Number})
            .Add(New Object() {"to[company]", myMapping.FN_To_Company})
            .Add(New Object() {"to[phone]", myMapping.FN_To_Phone})
            .Add(New Object() {"to[state]", myMapping.FN_To_State})
            .Add(New Object() {"to[care_of]", myMapping.FN_To_Care_of})
            .Add(New Object() {"to[last_name]", myMapping.FN_To_Last_Name})
            .Add(New Object() {"to[first_name]", myMapping.FN_To_First_Name})
            .Add(New Object() {"to[street]", myMapping.FN_To_Street})
            .Add(New Object() {"to[street_no]", myMapping.FN_To_Street_No})
            .Add(New Object() {"to[city]", myMapping.FN_To_City})
            .Add(New Object() {"to[zip_code]", myMapping.FN_To_Zip_Code})
            .Add(New Object() {"to[country]", myMapping.FN_To_Country})
            .Add(New Object() {"notification_email", myMapping.FN_Notification_Email})
            .Add(New Object() {"service", myMapping.FN_Service})
            .Add(New Object() {"description", myMapping.FN_Description})
            .Add(New Object() {"from[company]", myMapping.FN_From_Company})
            .Add(New Object() {"from[phone]", myMapping.FN_From_Phone})
            .Add(New Object() {"from[state]", myMapping.FN_From_State})
            .Add(New Object() {"from[care_of]", myMapping.FN_From_Care_of})
            .Add(New Object() {"from[last_name]", myMapping.FN_From_Last_Name})
            .Add(New Object() {"from[first_name]", myMapping.FN_From_First_Name})
            .Add(New Object() {"from[street]", myMapping.FN_From_Street})
            .Add(New Object() {"from[street_no]", myMapping.FN_From_Street_No})
            .Add(New Object() {"from[city]", myMapping.FN_From_City})
            .Add(New Object() {"from[zip_code]", myMapping.FN_From_Zip_Code})
            .Add(New Object() {"from[country]", myMapping.FN_From_Country})
            .Add(New Object() {"package[type]", myMapping.FN_Package_Type})
            .Add(New Object() {"package[declared_value][amount]", myMapping.FN_Package_Declared_Value_Amount})
            .Add(New Object() {"package[declared_value][currency]", myMapping.FN_Package_Declared_Value_Currency})
            .Add(New Object() {"additional_services[name]", myMapping.FN_additional_services_name})
            .Add(New Object() {"additional_services[properties][amount]", myMapping.FN_additional_services_properties_amount})
            .Add(New Object() {"additional_services[properties][currency]", myMapping.FN_additional_services_properties_currency})
            .Add(New Object() {"additional_services[properties][bank_account_holder]", myMapping.FN_additional_services_properties_bank_account_holder})
            .Add(New Object() {"additional_services[properties][bank_name]", myMapping.FN_additional_services_properties_bank_name})
            .Add(New Object() {"additional_services[properties][bank_account_number]", myMapping.FN_additional_services_properties_bank_account_number})
            .Add(New Object() {"additional_services[properties][bank_code]", myMapping.FN_additional_services_properties_bank_code})
            .Add(New Object() {"additional_services[properties][email]", myMapping.FN_additional_services_properties_email})
            .Add(New Object() {"additional_services[properties][language]", myMapping.FN_additional_services_properties_language})
            .Add(New Object() {"pickup_earliest", myMapping.FN_pickup_earliest})
            .Add(New Object() {"pickup_latest", myMapping.FN_pickup_latest})
            .Add(New Object() {"apikey", myMapping.FN_apikey})
            .Add(New Object() {"trackingnumber", myMapping.FN_trackingnumber})

        End With

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Process.Start("https://www.vendor.example/Shipcloud-MCC-MultiCarrierClient")
    End Sub

    'Neue Sendung erstellen - Detailansicht
    Private Sub cmdNewShipping_Click(sender As Object, e As EventArgs) Handles cmdNewShipping.Click
        Try
            CheckAPI()
            Dim tmpRow As DataRow
            ' Adds a blank row to the table at once. String columns start empty, the two date
            ' columns after CreateNow start at Now, the two near the end start at Date.MinValue,
            ' and the boolean columns start False.
            tmpRow = DataSetShippings.Shippings.AddShippingsRow(
                "", "", "", "", "", "", "", "", "", "", "", "", "", "", "",
                "", "", "", "", "", "", "", False, Now, "", Now, "", "",
                "", "", "", "", "", "", "", "", "", "", "", "", "", "", "",
                "", "", "", "", "", "", "", "", "", "", "", Date.MinValue, Date.MinValue, False, "")

            ' Remembers whether the scan timer was running, so it is restarted only in that case
            ' and only after the dialog has closed.
            Dim TimerFlag As Boolean = False
            If TimerScandir.Enabled Then
                TimerFlag = True
                DisableTimer()
            End If

            Dim DR As DialogResult
            ' The edit form works directly on tmpRow, so the dialog result decides whether the row
            ' stays.
            Using FRM As New frmEdit(tmpRow)
                DR = FRM.ShowDialog()
            End Using
            If DR = DialogResult.OK Then
                DataSetShippings.AcceptChanges()
                ' CreateNow is a flag on the row, presumably set in the edit form, that asks for
                ' the shipment to be created right after saving.
                If tmpRow.Item("CreateNow") = True Then
                    CreateShippingFromRow(tmpRow)
                End If
            Else
                ' RejectChanges drops the still-uncommitted new row. It also reverts every other
                ' change in the DataSet not yet committed.
                DataSetShippings.RejectChanges()
            End If

            Me.Refresh()

            CheckTable()

            If TimerFlag Then
                EnableTimer()
            End If
        Catch ex As Exception
            Log("Fehler cmdNewShipping_Click:" & ex.Message, LogType.Log_Error)
        End Try
        ' Saving runs in its own Try, so the table is written even when the block above failed.
        Try
            DataSetShippings.WriteXml(GetShippingsXMLPath())
        Catch ex As Exception
            Log("Fehler, Tabelle konnte nicht gespeichert werden:" & ex.Message, LogType.Log_Error)
        End Try
    End Sub

    'Alle Sendungen in der DB löschen (ohne die Labels).
    Private Sub AlleEinträgeLöschenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AlleEinträgeLöschenToolStripMenuItem.Click
        Log("AlleEinträgeLöschenToolStripMenuItem_Click", LogType.Log_Debug)
        If MsgBox("Sollen alle Sendungen aus der Liste gelöscht werden? Die heruntergeladenen Labels werden dabei nicht gelöscht.", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, "Sendungen löschen?") = MsgBoxResult.Yes Then
            Try
                ' Clear empties every table in the DataSet, and the empty state is written at
                ' once. Label files on disk stay, and errors are ignored.
                DataSetShippings.Clear()
                DataSetShippings.WriteXml(GetShippingsXMLPath())
            Catch ex As Exception

            End Try
        End If

    End Sub

    Private Sub cmdDeleteAll_Click(sender As Object, e As EventArgs) Handles cmdDeleteAll.Click
        ' Reuses the menu handler. It reads neither sender nor event args, so passing Nothing is
        ' harmless.
        AlleEinträgeLöschenToolStripMenuItem_Click(Me, Nothing)

    End Sub

    Private Sub ProtokollÖffnenToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles ProtokollÖffnenToolStripMenuItem.Click
        Process.Start(GetDataDir())
    End Sub


    Private Sub cmdCancelShippings_Click(sender As Object, e As EventArgs) Handles cmdCancelShippings.Click
        Log("cmdCancelShippings_Click", LogType.Log_Debug)
        ' Nothing happens without selected rows, and the question is only asked when at least one
        ' row is selected.
        If grdLabels.SelectedRows.Count > 0 AndAlso _
           MsgBox("Wollen Sie wirklich versuchen die ausgewählten" & _
                  " Sendungen bei Shipcloud zu stornieren?", _
                  MsgBoxStyle.YesNo Or MsgBoxStyle.Question, _
                  "Sendungen stornieren?") = MsgBoxResult.Yes Then
            Dim result As Boolean = False
            Dim deletedRows As New ArrayList

            ' Each selected row is handled on its own. One row failing at the service does not
            ' stop the rest.
            For RowIndex = 0 To grdLabels.SelectedRows.Count - 1
                Log("Delete myRow.Cells(ID).Value: " & grdLabels.SelectedRows(RowIndex).Cells("ID").Value, LogType.Log_Debug)
                Dim Current_ShipCloud_ID As String = ""

                Try
                    ' A missing or unreadable ID leaves Current_ShipCloud_ID empty, and the row is
                    ' then skipped.
                    If Not IsNothing(grdLabels.SelectedRows(RowIndex).Cells("Shipcloud_ID").Value) Then
                        Current_ShipCloud_ID = grdLabels.SelectedRows(RowIndex).Cells("Shipcloud_ID").Value
                    End If

                Catch ex As Exception

                End Try

                If Current_ShipCloud_ID.Length > 0 Then
                    Log("current_shipcloud_id: " & Current_ShipCloud_ID, LogType.Log_Debug)

                    Dim mySC_Shipping As New Shipcloud_Shipping
                    ' Only a confirmed deletion at the service removes the label file and clears
                    ' the shipment fields.
                    If mySC_Shipping.DeleteShipping(Current_ShipCloud_ID) Then
                        Try
                            ' A failed file delete is only logged as a warning. The row fields are
                            ' still cleared afterwards.
                            File.Delete(grdLabels.SelectedRows(RowIndex).Cells("Label_Path").Value)
                        Catch ex As Exception
                            Log(Err.Description, LogType.Log_Warning)
                        End Try

                        ' Clearing these fields puts the row back in the state of a shipment that
                        ' was never created, so it can be created again.
                        grdLabels.SelectedRows(RowIndex).Cells("Shipcloud_ID").Value = ""
                        grdLabels.SelectedRows(RowIndex).Cells("Date_Created").Value = ""
                        grdLabels.SelectedRows(RowIndex).Cells("Label_Created").Value = False
                        grdLabels.SelectedRows(RowIndex).Cells("Label_Path").Value = ""
                        grdLabels.SelectedRows(RowIndex).Cells("Tracking_Number").Value = ""
                    Else
                        ' On failure the service's error text is stored in the row, and the
                        ' shipment data stays as it was.
                        grdLabels.SelectedRows(RowIndex).Cells("ShipcloudError").Value = mySC_Shipping.ErrorString
                    End If
                End If
            Next
            ' Commits all grid changes from the loop before they are written to XML and the table
            ' is checked.
            DataSetShippings.AcceptChanges()
            Try
                DataSetShippings.WriteXml(GetShippingsXMLPath())
                CheckTable()
            Catch ex As Exception
                Log("Fehler, Tabelle konnte nicht gespeichert werden:" & ex.Message, LogType.Log_Error)
            End Try

            Me.Refresh()
        End If

    End Sub

    Private Sub cmdPickupRequest_Click(sender As Object, e As EventArgs) Handles cmdPickupRequest.Click
        frmPickupRequest.ShowDialog(Me)
    End Sub

    Private Sub txtAPIKey_LostFocus(sender As Object, e As EventArgs) Handles txtAPIKey.LostFocus
        ' The typed key is first added to the list and apikeys.txt, then made the active key.
        AddAPIKey(txtAPIKey.Text)
        SetAPIKey(txtAPIKey.Text)
    End Sub

    ''' <summary>
    ''' Removes the current key from the box, clears the active key, and writes the remaining items
    ''' back to apikeys.txt, one per line.
    ''' </summary>
    Private Sub cmdDelAPIKey_Click(sender As Object, e As EventArgs)
        Log("cmdDelAPIKey_Click", LogType.Log_Debug)
        Try
            Dim tmpAPIKey As String = txtAPIKey.Text.Trim
            txtAPIKey.Text = ""

            ' The key is removed by exact match with the trimmed text, so an item that differs in
            ' whitespace stays in the list.
            txtAPIKey.Items.Remove(tmpAPIKey)
            SetAPIKey("")

            Dim sb As New StringBuilder
            For Each Item In txtAPIKey.Items
                sb.AppendLine(Item)
            Next

            Try
                File.WriteAllText(GetDataDir() & "apikeys.txt", sb.ToString())
            Catch myError As Exception
                Log("cmdDelAPIKey_Click Error: " & myError.Message, LogType.Log_Error)
            End Try
        Catch myError As Exception
            Log("cmdDelAPIKey_Click Error: " & myError.Message, LogType.Log_Error)
        End Try
    End Sub


    ''' <summary>
    ''' Adds a newly typed key before the list opens, so it shows among the choices.
    ''' </summary>
    Private Sub txtAPIKey_DropDown(sender As Object, e As EventArgs) Handles txtAPIKey.DropDown
        AddAPIKey(txtAPIKey.Text)
    End Sub

    ''' <summary>
    ''' Adds a key to the box when it is new and then rewrites apikeys.txt from all items. The file
    ''' is rewritten even when the key was already present.
    ''' </summary>
    Private Sub AddAPIKey(myNewAPIKey)
        Log("AddAPIKey", LogType.Log_Debug)
        Try
            ' Keys of five characters or fewer after trimming are ignored, which also covers an
            ' empty box.
            If myNewAPIKey.Trim.Length > 5 Then
                Dim NewKey As Boolean = True
                For Each item In txtAPIKey.Items
                    ' A key counts as present when any existing item contains it as a substring.
                    ' Example: with "abcdef123" in the list, "abcdef" is not added.
                    If item.ToString.Contains(myNewAPIKey.Trim) Then
                        NewKey = False
                    End If
                Next

                If NewKey Then
                    txtAPIKey.Items.Add(myNewAPIKey.Trim)
                End If

                Dim sb As New StringBuilder
                For Each Item In txtAPIKey.Items
                    sb.AppendLine(Item)
                Next

                Try
                    File.WriteAllText(GetDataDir() & "apikeys.txt", sb.ToString())
                Catch myError As Exception
                    Log("AddAPIKey Error: " & myError.Message, LogType.Log_Error)
                End Try
            End If
        Catch ex As Exception
            Log("AddAPIKey Error: " & ex.Message, LogType.Log_Error)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the box items with the lines of apikeys.txt when that file exists. Then it makes
    ''' sure the saved active key is in the list and shows it in the box.
    ''' </summary>
    Private Sub RestoreAPIKeys()
        Log("RestoreAPIKeys", LogType.Log_Debug)
        Try

            Try
                If File.Exists(GetDataDir() & "apikeys.txt") Then
                    Dim Keys() As String = File.ReadAllLines(GetDataDir() & "apikeys.txt")
                    ' Items are cleared only when the file can be read. A missing file leaves the
                    ' current items in place.
                    txtAPIKey.Items.Clear()
                    txtAPIKey.Items.AddRange(Keys)
                End If
            Catch myError As Exception
                Log("RestoreAPIKeys Error: " & myError.Message, LogType.Log_Error)
            End Try

            ' Adding the saved key also rewrites apikeys.txt, so the file always holds the saved
            ' key when it is longer than five characters.
            AddAPIKey(My.Settings.APIKey)

            ' When several items contain the saved key, the last one in the list ends up in the
            ' text box.
            For Each Item In txtAPIKey.Items
                If Item.ToString.Contains(My.Settings.APIKey) Then
                    txtAPIKey.Text = Item.ToString
                End If
            Next
        Catch ex As Exception
            Log("RestoreAPIKeys Error: " & ex.Message, LogType.Log_Error)
        End Try
    End Sub

    ''' <summary>
    ''' After the editor closes with OK, the key list is reloaded from the file and the key chosen
    ''' in the editor becomes active and is shown.
    ''' </summary>
    Private Sub cmdEditAPIKeys_Click(sender As Object, e As EventArgs) Handles cmdEditAPIKeys.Click
        Dim FRM As New frmEditAPIKeys
        If FRM.ShowDialog() = Windows.Forms.DialogResult.OK Then


            RestoreAPIKeys()

            SetAPIKey(FRM.SelectedAPIKey)
            For Each Item In txtAPIKey.Items
                If Item.ToString.Contains(FRM.SelectedAPIKey) Then
                    txtAPIKey.Text = Item.ToString
                End If
            Next

        End If
        FRM.Dispose()

        ' Runs on both outcomes. The box ends up showing the file's contents and the item that
        ' contains My.Settings.APIKey.
        RestoreAPIKeys()
    End Sub

    Private Sub chkUseDefaultFrom_CheckedChanged(sender As Object, e As EventArgs) Handles chkUseDefaultFrom.CheckedChanged
        If chkUseDefaultFrom.Checked Then
            My.Settings.DefaultFromUsed = True
        Else
            My.Settings.DefaultFromUsed = False
        End If
        My.Settings.Save()
    End Sub

    Private Sub txtAPIKey_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtAPIKey.SelectedIndexChanged
        SetAPIKey(txtAPIKey.Text)
    End Sub

    Private Sub txtCSVOutFilename_TextChanged(sender As Object, e As EventArgs) Handles txtCSVOutFilename.TextChanged

    End Sub

    Private Sub txtCSVOutFilename_LostFocus(sender As Object, e As EventArgs) Handles txtCSVOutFilename.LostFocus
        My.Settings.CSVOutFileFormat = txtCSVOutFilename.Text
        My.Settings.Save()
    End Sub

    Private Sub txtCSVOutFormat_LostFocus(sender As Object, e As EventArgs) Handles txtCSVOutFormat.LostFocus
        My.Settings.CSVOutFormat = txtCSVOutFormat.Text
        My.Settings.Save()
    End Sub

    Private Sub txtCSVOutHeader_LostFocus(sender As Object, e As EventArgs) Handles txtCSVOutHeader.LostFocus
        My.Settings.CSVOutHeader = txtCSVOutHeader.Text
        My.Settings.Save()
    End Sub

    Private Sub GroupBox7_Enter(sender As Object, e As EventArgs) Handles GroupBox7.Enter

    End Sub

    ''' <summary>
    ''' An empty selection is not saved here, while the LostFocus handler below saves whatever text
    ''' the box holds, empty included.
    ''' </summary>
    Private Sub cmboCSVOutKodierung_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmboCSVOutKodierung.SelectedIndexChanged
        If (cmboCSVOutKodierung.Text.Length > 0) Then
            My.Settings.CSVOutEncoding = cmboCSVOutKodierung.Text
            My.Settings.Save()
        End If
    End Sub

    Private Sub cmboCSVOutKodierung_LostFocus(sender As Object, e As EventArgs) Handles cmboCSVOutKodierung.LostFocus
        My.Settings.CSVOutEncoding = cmboCSVOutKodierung.Text
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Saves the output directory on every keystroke, so each partial path is stored along the way.
    ''' </summary>
    Private Sub txtOutput_TextChanged_1(sender As Object, e As EventArgs) Handles txtOutput.TextChanged
        My.Settings.Ausgabeverzeichnis = txtOutput.Text
        My.Settings.Save()
    End Sub

    Private Sub NeueVersionInstallierenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NeueVersionInstallierenToolStripMenuItem.Click
        DownloadAndInstallUpdate()
    End Sub

    Private Sub txtCSVInHeader_LostFocus(sender As Object, e As EventArgs) Handles txtCSVInHeader.LostFocus
        My.Settings.CSVInHeader = txtCSVInHeader.Text
        My.Settings.Save()
    End Sub

    Private Sub txtDruckCustom_TextChanged(sender As Object, e As EventArgs) Handles txtDruckCustom.TextChanged

    End Sub

    ''' <summary>
    ''' Keeps the in-memory setting current while typing, and the LostFocus handler below persists
    ''' it with Save.
    ''' </summary>
    Private Sub txtStreetNumberRegexp_TextChanged(sender As Object, e As EventArgs) Handles txtStreetNumberRegexp.TextChanged
        My.Settings.StreetNumberRegexp = txtStreetNumberRegexp.Text.Trim
    End Sub

    Private Sub txtStreetNumberRegexp_LostFocus(sender As Object, e As EventArgs) Handles txtStreetNumberRegexp.LostFocus
        My.Settings.StreetNumberRegexp = txtStreetNumberRegexp.Text.Trim
        My.Settings.Save()
    End Sub

End Class
