''' <summary>
''' Info-Dialog: Produktname, Version und Copyright.
''' </summary>
Public Class frmAbout
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblProductName As Label
    Friend WithEvents lblVersion As Label
    Friend WithEvents lblCopyright As Label
    Friend WithEvents OK_Button As Button

    ''' <summary>
    ''' All controls are built in code at fixed positions. The OK button's DialogResult closes the
    ''' modal dialog with OK, and AcceptButton makes Enter do the same.
    ''' </summary>
    Public Sub New()
        ' The form's own font family is reused, at 12 points and bold.
        lblProductName = New Label With {.Location = New Point(12, 12), .AutoSize = True, .Font = New Font(Font.FontFamily, 12, FontStyle.Bold)}
        lblVersion = New Label With {.Location = New Point(12, 44), .AutoSize = True}
        lblCopyright = New Label With {.Location = New Point(12, 68), .AutoSize = True}
        OK_Button = New Button With {.Text = "OK", .Location = New Point(252, 100), .DialogResult = DialogResult.OK}
        Controls.AddRange(New Control() {lblProductName, lblVersion, lblCopyright, OK_Button})
        AcceptButton = OK_Button
        ClientSize = New Size(340, 136)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        Text = "Über " & My.Application.Info.ProductName
    End Sub

    ''' <summary>
    ''' The label texts are filled in at Load from the assembly's product name, version and company
    ''' name.
    ''' </summary>
    Private Sub frmAbout_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblProductName.Text = My.Application.Info.ProductName
        lblVersion.Text = "Version " & My.Application.Info.Version.ToString
        lblCopyright.Text = "© " & My.Application.Info.CompanyName
    End Sub
End Class
