''' <summary>
''' Collects a carrier and a pickup time window and asks clsShipcloud_PickupRequest to order a
''' pickup for that carrier. On load, the last used carrier is restored from settings and tomorrow
''' from 07:00 to 21:00 is proposed. The two date pickers stay on the same calendar day: each copies
''' its date onto the other and keeps the other's time. OK is enabled only while a carrier is
''' entered, and the form stays open after a failed request so it can be retried.
''' </summary>
Public Class frmPickupRequest

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Log("Cancel_Button_Click", LogType.Log_Debug)
        Me.Close()
    End Sub

    Private Sub frmPickupRequest_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Log("frmPickupRequest_Load", LogType.Log_Debug)

        Try
            ' Any failure while restoring the last carrier is ignored, and the box keeps its
            ' default.
            lstCarrier.Text = My.Settings.LastPickupcarrier
        Catch ex As Exception

        End Try

        Dim tomorrow As DateTime = Now.Date.AddDays(1)
        ' Setting Earliest raises its ValueChanged, which copies tomorrow's date onto Latest
        ' before the next line sets Latest to 21:00.
        datetimeEarliest.Value = New DateTime(tomorrow.Year, tomorrow.Month, tomorrow.Day, 7, 0, 0)
        datetimeLatest.Value = New DateTime(tomorrow.Year, tomorrow.Month, tomorrow.Day, 21, 0, 0)

    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Log("OK_Button_Click", LogType.Log_Debug)

        ' The carrier is stored before the request, so it is remembered even if the request fails.
        My.Settings.LastPickupcarrier = lstCarrier.Text
        Dim myPickupRequest As New clsShipcloud_PickupRequest

        If Not myPickupRequest.PickupRequestByCarrier(lstCarrier.Text, datetimeEarliest.Value, datetimeLatest.Value) Then
            Log("PickupRequestByCarrier: " & myPickupRequest.ErrorString, LogType.Log_Warning)
            ' An error text containing "no shipments", in any case, is shown as a friendly
            ' warning; all other errors are shown as returned.
            If myPickupRequest.ErrorString.ToLower.Contains("no shipments") Then
                MsgBox("Es konnten keine offenen Sendungen für diesen Carrier gefunden werden", MsgBoxStyle.Exclamation, "Pickuprequest nicht erfolgreich")
            Else
                MsgBox(myPickupRequest.ErrorString, MsgBoxStyle.Critical, "Fehler beim Pickuprequest")
            End If
        Else
            MsgBox("Abholung erfolgreich beauftragt", MsgBoxStyle.Information, "Pickuprequest erstellt")
            Me.Close()
        End If


    End Sub

    Private Sub lstCarrier_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstCarrier.SelectedIndexChanged
        If lstCarrier.Text.Length > 0 Then
            OK_Button.Enabled = True
        Else
            OK_Button.Enabled = False
        End If
    End Sub

    Private Sub lstCarrier_TextChanged(sender As Object, e As EventArgs) Handles lstCarrier.TextChanged
        If lstCarrier.Text.Length > 0 Then
            OK_Button.Enabled = True
        Else
            OK_Button.Enabled = False
        End If
    End Sub

    Private Sub datetimeEarliest_ValueChanged(sender As Object, e As EventArgs) Handles datetimeEarliest.ValueChanged
        ' Example: with Earliest changed to 5 Mar 08:00 and Latest at 4 Mar 21:00, Latest becomes
        ' 5 Mar 21:00; its handler then sets Earliest to the date it already has.
        datetimeLatest.Value = New DateTime(datetimeEarliest.Value.Year, datetimeEarliest.Value.Month, datetimeEarliest.Value.Day, datetimeLatest.Value.Hour, datetimeLatest.Value.Minute, datetimeLatest.Value.Second)
    End Sub

    Private Sub datetimeLatest_ValueChanged(sender As Object, e As EventArgs) Handles datetimeLatest.ValueChanged
        datetimeEarliest.Value = New DateTime(datetimeLatest.Value.Year, datetimeLatest.Value.Month, datetimeLatest.Value.Day, datetimeEarliest.Value.Hour, datetimeEarliest.Value.Minute, datetimeEarliest.Value.Second)
    End Sub
End Class
