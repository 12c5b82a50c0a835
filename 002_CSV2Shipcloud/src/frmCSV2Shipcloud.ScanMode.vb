' Keeps the form's option controls in step with application settings and provides a scan mode for
' opening grid rows by reference number. Scan mode relies on KeyPreview: when it is on, the form's
' KeyDown handler sees keys first and moves focus to the reference box. The box selects its whole
' text on focus or click, so the next scan replaces the previous number. The search button matches
' that number against the label grid and hands matching rows to EditRow. The tab handler allows
' KeyPreview only on the first tab with scan mode checked.
Imports System.IO.Ports
Imports log4net
Imports Newtonsoft.Json
Imports RestSharp
Imports System.Net.Mail


Partial Public Class frmCSV2Shipcloud
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the component list
        ' throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.

    Private Sub chkStreetNumberAuto_CheckedChanged(sender As Object, e As EventArgs) Handles chkStreetNumberAuto.CheckedChanged

        ' The regex box is usable only while automatic street-number splitting is on, and the
        ' setting is saved at once.
        If chkStreetNumberAuto.Checked Then
            My.Settings.StreetNumberAuto = True
            txtStreetNumberRegexp.Enabled = True
        Else
            My.Settings.StreetNumberAuto = False
            txtStreetNumberRegexp.Enabled = False
        End If

        My.Settings.Save()

    End Sub

    Private Sub LinkLabel3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        System.Diagnostics.Process.Start("https://cloud.google.com/maps-platform/#get-started")
    End Sub

    Private Sub chkAutoAdressCheck_CheckedChanged(sender As Object, e As EventArgs) Handles chkAutoAdressCheck.CheckedChanged

        ' Only the Checked state turns geocoding on, so an Indeterminate state also stores False.
        If chkAutoAdressCheck.CheckState = CheckState.Checked Then

            My.Settings.UseGeocoding = True

        Else

            My.Settings.UseGeocoding = False

        End If

        My.Settings.Save()

    End Sub

    Private Sub txtGeocodingAPIKey_LostFocus(sender As Object, e As EventArgs) Handles txtGeocodingAPIKey.LostFocus

        ' The key is trimmed, so surrounding spaces from pasting are not stored.
        My.Settings.GeocodingAPIKey = txtGeocodingAPIKey.Text.Trim

    End Sub

    Private Sub cmboCSVImpKodierung_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmboCSVImpKodierung.SelectedIndexChanged

        ' Blank text is ignored so that clearing the combo does not overwrite the stored encoding.
        If cmboCSVImpKodierung.Text.Length > 0 Then
            My.Settings.CSVImpEncoding = cmboCSVImpKodierung.Text
            My.Settings.Save()
        End If

    End Sub

    ''' <summary>
    ''' LostFocus also stores text typed into the combo, which SelectedIndexChanged would not
    ''' report.
    ''' </summary>
    Private Sub cmboCSVimpKodierung_LostFocus(sender As Object, e As EventArgs) Handles cmboCSVImpKodierung.LostFocus

        If cmboCSVImpKodierung.Text.Length > 0 Then
            My.Settings.CSVImpEncoding = cmboCSVImpKodierung.Text
            My.Settings.Save()
        End If

    End Sub

    Private Sub frmCSV2Shipcloud_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        ' This handler sees keys before the focused control only while KeyPreview is on, so in
        ' scan mode scanner input is sent to the reference box.
        txtReferenznummer.Select()

    End Sub

    Private Sub txtReferenznummer_TextChanged(sender As Object, e As EventArgs) Handles txtReferenznummer.TextChanged

    End Sub

    Private Sub txtReferenznummer_GotFocus(sender As Object, e As EventArgs) Handles txtReferenznummer.GotFocus

        ' Selecting all text on focus lets the next scan overwrite the old number instead of
        ' appending to it.
        txtReferenznummer.SelectionStart = 0
        txtReferenznummer.SelectionLength = txtReferenznummer.Text.Length

    End Sub

    Private Sub chkScanmode_CheckedChanged(sender As Object, e As EventArgs) Handles chkScanmode.CheckedChanged

        If chkScanmode.Checked Then

            ' KeyPreview follows the checkbox; focusing the reference box readies it for the first
            ' scan.
            My.Settings.Scanmode = True
            Me.KeyPreview = True
            txtReferenznummer.Select()

        Else

            My.Settings.Scanmode = False
            Me.KeyPreview = False

        End If
        My.Settings.Save()


    End Sub

    Private Sub txtReferenznummer_Click(sender As Object, e As EventArgs) Handles txtReferenznummer.Click

        txtReferenznummer.SelectionStart = 0
        txtReferenznummer.SelectionLength = txtReferenznummer.Text.Length

    End Sub

    Private Sub cmdOpenRefScan_Click(sender As Object, e As EventArgs) Handles cmdOpenRefScan.Click

        ' With empty input no search runs, but the box is still cleared and refocused below.
        If txtReferenznummer.Text.Length > 0 Then
            lblInfo.Text = "Suche Referenznummer: " & txtReferenznummer.Text
            Dim suche As Boolean = False
            ' The loop does not stop at a match, so every row with that number goes to EditRow.
            ' For example, two rows with "A1" call EditRow twice.
            For i As Integer = 0 To grdLabels.Rows.Count - 1
                If grdLabels.Rows(i).Cells("Reference_Number").Value.ToString = txtReferenznummer.Text Then

                    EditRow(i)
                    suche = True

                End If

            Next

            If suche Then

                lblInfo.Text = "Letzte Referenznummer: " & txtReferenznummer.Text

            Else

                lblInfo.Text = "Referenznummer: " & txtReferenznummer.Text & " nicht gefunden"
            End If
        End If

        ' Clearing and reselecting the box prepares it for the next scanned number.
        txtReferenznummer.Text = ""
        txtReferenznummer.Select()

    End Sub

    Private Sub tabTabmain_Selecting(sender As Object, e As TabControlCancelEventArgs) Handles tabTabmain.Selecting

    End Sub

    Private Sub tabTabmain_Selected(sender As Object, e As TabControlEventArgs) Handles tabTabmain.Selected


    End Sub

    Private Sub tabTabmain_TabIndexChanged(sender As Object, e As EventArgs) Handles tabTabmain.TabIndexChanged


    End Sub

    Private Sub tabTabmain_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tabTabmain.SelectedIndexChanged

        ' On any tab but the first, KeyPreview is off, so keystrokes there are not redirected to
        ' the reference box.
        If tabTabmain.SelectedIndex = 0 Then

            If chkScanmode.CheckState = CheckState.Checked Then

                Me.KeyPreview = True

            Else

                Me.KeyPreview = False
            End If

        Else

            Me.KeyPreview = False

        End If

    End Sub

End Class
