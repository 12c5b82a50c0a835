<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmEdit
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base class releases the window handle and its own
        ' resources even if disposing the components container throws.
        Try
            ' Managed objects are touched only when disposing is True. On the finalizer path
            ' (False) they may already have been collected. The components field starts as
            ' Nothing, so the check avoids a NullReferenceException when no container was ever
            ' assigned.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base call comes after the container is disposed, so the form still exists while
            ' its components are being released.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

#Region "Member"

    ''' <summary>
    ''' This is the only non-designer field of the form. It starts as Nothing, so any member access
    ''' on it before it is assigned throws a NullReferenceException.
    ''' </summary>
    Private data As DataRow

#End Region

End Class
