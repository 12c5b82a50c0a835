<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditAPIKeys
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grdAPIKeys = New System.Windows.Forms.DataGridView()
        Me.colAPIKey = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAlias = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.grdAPIKeys, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdAPIKeys
        '
        Me.grdAPIKeys.AllowUserToResizeColumns = False
        Me.grdAPIKeys.AllowUserToResizeRows = False
        Me.grdAPIKeys.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdAPIKeys.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colAPIKey, Me.colAlias})
        Me.grdAPIKeys.Location = New System.Drawing.Point(2, 1)
        Me.grdAPIKeys.MultiSelect = False
        Me.grdAPIKeys.Name = "grdAPIKeys"
        Me.grdAPIKeys.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.grdAPIKeys.Size = New System.Drawing.Size(511, 201)
        Me.grdAPIKeys.TabIndex = 0
        '
        'colAPIKey
        '
        Me.colAPIKey.Frozen = True
        Me.colAPIKey.HeaderText = "API-Key"
        Me.colAPIKey.Name = "colAPIKey"
        Me.colAPIKey.Width = 200
        '
        'colAlias
        '
        Me.colAlias.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colAlias.HeaderText = "Alias"
        Me.colAlias.Name = "colAlias"
        '
        'frmEditAPIKeys
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(512, 203)
        Me.Controls.Add(Me.grdAPIKeys)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmEditAPIKeys"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "API Keys"
        CType(Me.grdAPIKeys, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents grdAPIKeys As Windows.Forms.DataGridView
    Friend WithEvents colAPIKey As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAlias As Windows.Forms.DataGridViewTextBoxColumn
End Class
