''' <summary>
''' Hinweis, der im Demo-Modus beim Start gezeigt wird.
''' </summary>
Public Class frmDemoInfo
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblInfo As Label
    Friend WithEvents OK_Button As Button

    Public Sub New()
        lblInfo = New Label With {.Location = New Point(12, 12), .Size = New Size(376, 80)}
        ' Setting DialogResult on the button closes the dialog and returns OK when it is opened
        ' with ShowDialog, and making it the AcceptButton lets Enter do the same.
        OK_Button = New Button With {.Text = "OK", .Location = New Point(300, 100), .DialogResult = DialogResult.OK}
        Controls.AddRange(New Control() {lblInfo, OK_Button})
        AcceptButton = OK_Button
        ClientSize = New Size(400, 136)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        Text = "Demoversion"
    End Sub

    Private Sub frmDemoInfo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The date comes from LicenseDemoTime, which CheckLicense fills from the server's
        ' valid_until value. Before any check, or when the answer lacks that value, it stays
        ' Date.MinValue and that date is shown.
        lblInfo.Text = "Sie verwenden die Demoversion bis " & LicenseDemoTime.ToShortDateString & "." & vbCrLf &
            "Für die weitere Nutzung nach diesem Datum benötigen Sie eine Lizenz für Ihren Auth-Code (Computer-ID)."
    End Sub
End Class
