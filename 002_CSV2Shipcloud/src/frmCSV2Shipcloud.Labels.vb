' Handlers for the label grid: deleting shipments and optionally their downloaded label files,
' printing label files, creating labels for selected rows, and checking and colouring each grid
' row. Each action reads the "ID" cells of the selected grid rows and finds the matching rows in
' DataSetShippings.Shippings by key. Changes are written back to the XML file at
' GetShippingsXMLPath. CheckTable re-runs CheckRow over every grid row and then saves, so it runs
' after deletion and after label creation to keep the colours and the file current.
Imports System.IO

Partial Public Class frmCSV2Shipcloud
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Yes deletes the label files as well as the rows, No deletes only the rows, and Cancel does
    ''' nothing. IDs are collected first and the rows are deleted in a second loop, because deleting
    ''' a bound row while looping over SelectedRows would change that collection during the loop.
    ''' </summary>
    Private Sub cmdDelete_Click(sender As Object, e As System.EventArgs) Handles cmdDelete.Click
        Log("cmdDelete_Click", LogType.Log_Debug)
        If grdLabels.SelectedRows.Count > 0 Then
            Dim myYesNo As MsgBoxResult = MsgBox("Sollen die heruntergeladenen Labels auch gelöscht werden?", vbQuestion + vbYesNoCancel, "Label löschen?")
            If myYesNo <> MsgBoxResult.Cancel Then
                Dim RowsToDelete As New ArrayList
                For j As Integer = 0 To grdLabels.SelectedRows.Count - 1
                    If myYesNo = MsgBoxResult.Yes Then
                        Dim Ordnername As String = DataSetShippings.Shippings.Rows.Find(grdLabels.SelectedRows.Item(j).Cells("ID").Value).Item("Label_Path").ToString
                        ' Paths of 10 characters or fewer, such as a row with no stored label
                        ' path, are not deleted from disk, but the row is still removed below.
                        If Ordnername.Length > 10 Then
                            Try
                                Log("File.Delete: " & Ordnername, LogType.Log_Debug)
                                File.Delete(Ordnername)
                            Catch ex As Exception
                                ' A failed file delete is only logged, so the shipment row is
                                ' still removed. The message shows the grid's Label_Path cell,
                                ' while the path that was deleted came from the dataset row.
                                Log("Fehler beim Löschen von " & grdLabels.SelectedRows.Item(j).Cells("Label_Path").Value & vbCrLf & ex.Message, LogType.Log_Warning)
                            End Try
                        End If
                    End If
                    Log("Delete myRow.Cells(ID).Value: " & grdLabels.SelectedRows.Item(j).Cells("ID").Value, LogType.Log_Debug)
                    RowsToDelete.Add(grdLabels.SelectedRows.Item(j).Cells("ID").Value)
                Next
                ' Each collected ID is used as a String key for Rows.Find.
                For Each key As String In RowsToDelete
                    DataSetShippings.Shippings.Rows.Find(key).Delete()
                Next

                ' AcceptChanges finalises the deletions, so the rows are gone from the table
                ' before it is saved.
                DataSetShippings.AcceptChanges()
                Try
                    DataSetShippings.WriteXml(GetShippingsXMLPath)
                Catch ex As Exception
                    Log("Fehler, Tabelle konnte nicht gespeichert werden:" & ex.Message, LogType.Log_Error)
                End Try
                ' CheckTable re-colours the rows that remain and saves the table again.
                CheckTable
            End If
        End If
    End Sub

    ''' <summary>
    ''' The timer is disabled before the About dialog opens modally.
    ''' </summary>
    Private Sub ÜberCSV2ShipcloudToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÜberCSV2ShipcloudToolStripMenuItem.Click
        DisableTimer()
        frmAbout.ShowDialog()
    End Sub

    ''' <summary>
    ''' Prints each selected row's stored label file through PrintDoc. Each row has its own Try, so
    ''' a failed lookup or print is logged and the next row is still printed.
    ''' </summary>
    Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click
        Log("cmdPrint_Click", LogType.Log_Debug)
        If grdLabels.SelectedRows.Count > 0 Then
            For j As Integer = 0 To grdLabels.SelectedRows.Count - 1
                Try
                    Dim Ordnername As String = DataSetShippings.Shippings.Rows.Find(grdLabels.SelectedRows.Item(j).Cells("ID").Value).Item("Label_Path").ToString
                    ' The same length check as in delete skips rows whose stored path has 10
                    ' characters or fewer.
                    If Ordnername.Length > 10 Then PrintDoc(Ordnername)
                Catch ex As Exception
                    Log("cmdPrint_Click Fehler: " & ex.Message, LogType.Log_Warning)
                End Try
            Next
        End If
    End Sub

    ''' <summary>
    ''' The Delete key goes through the same confirmation dialog as the Delete button.
    ''' </summary>
    Private Sub grdLabels_KeyDown(sender As Object, e As KeyEventArgs) Handles grdLabels.KeyDown
        If e.KeyCode = Keys.Delete Then
            cmdDelete.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Saved at once, so the choice persists even if the application closes unexpectedly.
    ''' </summary>
    Private Sub chkTrimValues_CheckedChanged(sender As Object, e As EventArgs) Handles chkTrimValues.CheckedChanged
        My.Settings.TrimValues = chkTrimValues.Checked
        My.Settings.Save()
    End Sub

    Private Sub grdLabels_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles grdLabels.RowsAdded
    End Sub

    ''' <summary>
    ''' Only the button that becomes checked writes the setting, because CheckedChanged also fires
    ''' on the button being unchecked. The value 2 is stored here and 0 in the next handler. These
    ''' handlers do not call My.Settings.Save.
    ''' </summary>
    Private Sub rdiLabelerstellungManual2_CheckedChanged(sender As Object, e As EventArgs) Handles rdiLabelerstellungManual2.CheckedChanged
        If rdiLabelerstellungManual2.Checked Then My.Settings.LabelGeneration = 2
    End Sub

    Private Sub rdiLabelerstellungIgnore0_CheckedChanged(sender As Object, e As EventArgs) Handles rdiLabelerstellungIgnore0.CheckedChanged
        If rdiLabelerstellungIgnore0.Checked Then My.Settings.LabelGeneration = 0
    End Sub

    ''' <summary>
    ''' Rows are checked by grid index, and the table is written to disk afterwards even if no cell
    ''' changed.
    ''' </summary>
    Private Sub CheckTable()

        For i As Integer = 0 To grdLabels.Rows.Count - 1
            CheckRow(i)
        Next

        Try
            DataSetShippings.WriteXml(GetShippingsXMLPath)
        Catch ex As Exception
            Log("Fehler, Tabelle konnte nicht gespeichert werden:" & ex.Message, LogType.Log_Error)
        End Try
    End Sub

    ''' <summary>
    ''' Colours cells red when they break a rule and resets them otherwise. Everything runs inside
    ''' one Try, so the first exception (for example a cell whose Value is Nothing) stops the
    ''' remaining checks for that row and is only logged.
    ''' </summary>
    Private Function CheckRow(i As Integer) As Boolean

        Try

            ' Limits are 30 characters for name, company, street and city, and 5 for street number
            ' and zip code. For example, zip "123456" has length 6, which is over 5, so it turns
            ' red.
            CheckCellLenghts(i, "to_company", 30)
            CheckCellLenghts(i, "to_first_name", 30)
            CheckCellLenghts(i, "to_last_name", 30)
            CheckCellLenghts(i, "to_street", 30)
            CheckCellLenghts(i, "to_street_no", 5)
            CheckCellLenghts(i, "to_city", 30)
            CheckCellLenghts(i, "to_zip_code", 5)

            ' Package dimensions only need to be non-empty here; their numeric value is not
            ' checked.
            If grdLabels.Rows(i).Cells("Package_Width").Value.ToString.Length = 0 Then
                grdLabels.Rows(i).Cells("Package_Width").Style.BackColor = Color.Red
            Else
                grdLabels.Rows(i).Cells("Package_Width").Style.BackColor = Color.Empty
            End If

            If grdLabels.Rows(i).Cells("Package_Length").Value.ToString.Length = 0 Then
                grdLabels.Rows(i).Cells("Package_Length").Style.BackColor = Color.Red
            Else
                grdLabels.Rows(i).Cells("Package_Length").Style.BackColor = Color.Empty
            End If

            If grdLabels.Rows(i).Cells("Package_Height").Value.ToString.Length = 0 Then
                grdLabels.Rows(i).Cells("Package_Height").Style.BackColor = Color.Red
            Else
                grdLabels.Rows(i).Cells("Package_Height").Style.BackColor = Color.Empty
            End If

            ' Weight is red when empty or when the text is exactly "0".
            If grdLabels.Rows(i).Cells("Package_Weight").Value.ToString.Length = 0 Or grdLabels.Rows(i).Cells("Package_Weight").Value = "0" Then
                grdLabels.Rows(i).Cells("Package_Weight").Style.BackColor = Color.Red
            Else
                grdLabels.Rows(i).Cells("Package_Weight").Style.BackColor = Color.Empty
            End If

            If grdLabels.Rows(i).Cells("ShipcloudError").Value.ToString.Length > 0 Then
                grdLabels.Rows(i).Cells("ShipcloudError").Style.BackColor = Color.Red
            Else
                grdLabels.Rows(i).Cells("ShipcloudError").Style.BackColor = Color.Empty
            End If

            ' Once a label exists, the package dimension cells become read-only so they can no
            ' longer be edited in the grid.
            If grdLabels.Rows(i).Cells("Label_Created").Value = True Then
                grdLabels.Rows(i).Cells("Package_Width").ReadOnly = True
                grdLabels.Rows(i).Cells("Package_Length").ReadOnly = True
                grdLabels.Rows(i).Cells("Package_Height").ReadOnly = True
                grdLabels.Rows(i).Cells("Package_Weight").ReadOnly = True
            End If

            ' Runs after CheckCellLenghts, which already reset both name cells when each was
            ' within 30. This check can only turn them red. For example, 15 + 15 = 30 characters,
            ' which is over 29, so both cells turn red even though each passes on its own.
            If grdLabels.Rows(i).Cells("to_first_name").Value.ToString.Length + grdLabels.Rows(i).Cells("to_last_name").Value.ToString.Length > 29 Then
                grdLabels.Rows(i).Cells("to_first_name").Style.BackColor = Color.Red
                grdLabels.Rows(i).Cells("to_last_name").Style.BackColor = Color.Red
            End If

            ' The carrier name is compared in lower case against a fixed list, so "DHL" and "dhl"
            ' both pass. Any other value, including an empty one, is red.
            If grdLabels.Rows(i).Cells("carrier").Value.ToString.ToLower = "dhl" Or grdLabels.Rows(i).Cells("carrier").Value.ToString.ToLower = "hermes" Or grdLabels.Rows(i).Cells("carrier").Value.ToString.ToLower = "iloxx" Or grdLabels.Rows(i).Cells("carrier").Value.ToString.ToLower = "ups" Or grdLabels.Rows(i).Cells("carrier").Value.ToString.ToLower = "gls" Or grdLabels.Rows(i).Cells("carrier").Value.ToString.ToLower = "fedex" Or grdLabels.Rows(i).Cells("carrier").Value.ToString.ToLower = "dpd" Then
                grdLabels.Rows(i).Cells("carrier").Style.BackColor = Color.Empty
            Else
                grdLabels.Rows(i).Cells("carrier").Style.BackColor = Color.Red
            End If

            ' Geocoding runs only when no quality is stored yet and no label exists. The result is
            ' stored as the text OK, SCHLECHT or GUT, so later CheckRow calls only re-colour from
            ' that text and make no new query. Foreground equals background, which hides the text
            ' and leaves only the colour. An Unknown result stores an empty value, so the address
            ' is queried again on the next check.
            If My.Settings.UseGeocoding = True Then
                If grdLabels.Rows(i).Cells("adress_quality").Value.ToString.Length = 0 Then
                    If grdLabels.Rows(i).Cells("label_created").Value = False Then
                        Select Case QualifyAdress(grdLabels.Rows(i).Cells("to_street").Value.ToString, grdLabels.Rows(i).Cells("to_street_no").Value.ToString, grdLabels.Rows(i).Cells("to_zip_code").Value.ToString, grdLabels.Rows(i).Cells("to_city").Value.ToString, grdLabels.Rows(i).Cells("to_country").Value.ToString)
                            Case AdressQuality.OKQuality
                                grdLabels.Rows(i).Cells("adress_quality").Style.BackColor = Color.Yellow
                                grdLabels.Rows(i).Cells("adress_quality").Style.ForeColor = Color.Yellow
                                grdLabels.Rows(i).Cells("adress_quality").Value = "OK"
                            Case AdressQuality.OKQualityMultiple
                                grdLabels.Rows(i).Cells("adress_quality").Style.BackColor = Color.Yellow
                                grdLabels.Rows(i).Cells("adress_quality").Style.ForeColor = Color.Yellow
                                grdLabels.Rows(i).Cells("adress_quality").Value = "OK"
                            Case AdressQuality.BadQuality
                                grdLabels.Rows(i).Cells("adress_quality").Style.BackColor = Color.Red
                                grdLabels.Rows(i).Cells("adress_quality").Style.ForeColor = Color.Red
                                grdLabels.Rows(i).Cells("adress_quality").Value = "SCHLECHT"
                            Case AdressQuality.BadQualityNoMatch
                                grdLabels.Rows(i).Cells("adress_quality").Style.BackColor = Color.Red
                                grdLabels.Rows(i).Cells("adress_quality").Style.ForeColor = Color.Red
                                grdLabels.Rows(i).Cells("adress_quality").Value = "SCHLECHT"
                            Case AdressQuality.BadQualityMultiple
                                grdLabels.Rows(i).Cells("adress_quality").Style.BackColor = Color.Red
                                grdLabels.Rows(i).Cells("adress_quality").Style.ForeColor = Color.Red
                                grdLabels.Rows(i).Cells("adress_quality").Value = "SCHLECHT"
                            Case AdressQuality.Unknown
                                grdLabels.Rows(i).Cells("adress_quality").Style.BackColor = Color.White
                                grdLabels.Rows(i).Cells("adress_quality").Style.ForeColor = Color.White
                                grdLabels.Rows(i).Cells("adress_quality").Value = ""
                            Case AdressQuality.GoodQuality
                                grdLabels.Rows(i).Cells("adress_quality").Style.BackColor = Color.Green
                                grdLabels.Rows(i).Cells("adress_quality").Style.ForeColor = Color.Green
                                grdLabels.Rows(i).Cells("adress_quality").Value = "GUT"
                        End Select
                    End If
                Else

                    ' Any stored text other than the three known values keeps its current colours.
                    Select Case grdLabels.Rows(i).Cells("adress_quality").Value.ToString
                        Case "OK"
                            grdLabels.Rows(i).Cells("adress_quality").Style.BackColor = Color.Yellow
                            grdLabels.Rows(i).Cells("adress_quality").Style.ForeColor = Color.Yellow
                        Case "SCHLECHT"
                            grdLabels.Rows(i).Cells("adress_quality").Style.BackColor = Color.Red
                            grdLabels.Rows(i).Cells("adress_quality").Style.ForeColor = Color.Red
                        Case "GUT"
                            grdLabels.Rows(i).Cells("adress_quality").Style.BackColor = Color.Green
                            grdLabels.Rows(i).Cells("adress_quality").Style.ForeColor = Color.Green
                    End Select

                End If
            Else
                ' With geocoding off, any stored quality is cleared and the cell is blanked.
                grdLabels.Rows(i).Cells("adress_quality").Style.BackColor = Color.White
                grdLabels.Rows(i).Cells("adress_quality").Style.ForeColor = Color.White
                grdLabels.Rows(i).Cells("adress_quality").Value = ""

            End If
        Catch ex As Exception
            Log("CheckRow Fehler: " & ex.Message, LogType.Log_Warning)
        End Try
    End Function

    ''' <summary>
    ''' Returns True when the text fits, and False when it is too long or when reading the cell
    ''' throws. In the exception case the cell colour is left unchanged.
    ''' </summary>
    Private Function CheckCellLenghts(Rowindex As Integer, ColIndex As String, MaxLength As Integer) As Boolean
        Try
            If grdLabels.Rows(Rowindex).Cells(ColIndex).Value.ToString.Length > MaxLength Then
                grdLabels.Rows(Rowindex).Cells(ColIndex).Style.BackColor = Color.Red
                Return False
            Else
                grdLabels.Rows(Rowindex).Cells(ColIndex).Style.BackColor = Color.Empty
                Return True
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Does nothing unless CheckConfig returns True. IDs are collected before any label is created,
    ''' and rows that already have a label are skipped so that no second shipment is made for them.
    ''' CheckTable runs whenever the config check passes, even with no rows selected.
    ''' </summary>
    Private Sub cmdCreateLabel_Click(sender As Object, e As EventArgs) Handles cmdCreateLabel.Click
        Log("cmdCreateLabel_Click", LogType.Log_Debug)
        If CheckConfig() = True Then
            If grdLabels.SelectedRows.Count > 0 Then

                Dim RowsToCreate As New ArrayList
                For j As Integer = 0 To grdLabels.SelectedRows.Count - 1
                    Log("Create Shipping myRow.Cells(ID).Value: " & grdLabels.SelectedRows.Item(j).Cells("ID").Value, LogType.Log_Debug)
                    RowsToCreate.Add(grdLabels.SelectedRows.Item(j).Cells("ID").Value)
                Next

                For Each key As String In RowsToCreate

                    Try
                        ' Find returns a generic DataRow, which is assigned to the typed
                        ' ShippingsRow to read Label_Created.
                        Dim myRow As DataSetShippings.ShippingsRow = DataSetShippings.Shippings.Rows.Find(key)
                        If myRow.Label_Created = False Then
                            CreateShippingFromRow(myRow)
                        End If
                    Catch ex As Exception
                        ' A failure on one row is logged and creation continues with the next key.
                        Log("cmdCreateLabel_Click Fehler: " & ex.Message, LogType.Log_Warning)
                    End Try
                Next

            End If
            CheckTable()
        End If
    End Sub
End Class
