Imports Kent.Boogaart
Imports Kent.Boogaart.HelperTrinity
Imports Kent.Boogaart.KBCsv
Imports RestSharp
Imports System.Data.OleDb
Imports System.Threading
Imports Newtonsoft.Json
Imports ShipcloudMCC
Imports ShipcloudAPINet
Imports ShipcloudAPINet.Clients
Imports System.Drawing.Printing
Imports System.Web
Imports RestSharp.Extensions
Imports System.Net.Mail.MailAddress
Imports log4net
Imports ShipcloudGALSAREN
Imports System.Data.Odbc
Imports ArgsReading
Imports System.Data.SqlClient
Imports System.Threading.Thread

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmCSV2Shipcloud
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Components added to this container are disposed together with it when the form is disposed.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets methods declared with Handles on these fields stay wired when a field
    ''' is reassigned. The buttons, separators and menu items here are ToolStripItem objects rather
    ''' than controls, so they are reached through their owning strip's Items, not the form's
    ''' Controls collection.
    ''' </summary>
    Friend WithEvents cmdNewShipping As ToolStripButton
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents AlleEinträgeLöschenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ProtokollÖffnenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents cmdDeleteAll As ToolStripButton
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents cmdCancelShippings As ToolStripButton
    Friend WithEvents cmdPickupRequest As ToolStripButton
    Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
    ''' <summary>
    ''' lstCarrier shows its columns through the ColumnName and ColumnBezeichnung headers declared
    ''' below. A ListView draws such headers only in Details view, and each row's column values sit
    ''' in an item's SubItems in column order.
    ''' </summary>
    Friend WithEvents lstCarrier As ListView
    Friend WithEvents ColumnName As ColumnHeader
    Friend WithEvents ColumnBezeichnung As ColumnHeader
    ''' <summary>
    ''' Despite the txt prefix, this is a ComboBox. A typed value is read through Text, and the
    ''' offered entries live in Items.
    ''' </summary>
    Friend WithEvents txtAPIKey As ComboBox
    Friend WithEvents cmdEditAPIKeys As Button
    Friend WithEvents chkUseDefaultFrom As CheckBox
    Friend WithEvents GroupBox7 As GroupBox
    Friend WithEvents Label16 As Label
    Friend WithEvents txtCSVOutFilename As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents txtCSVOutHeader As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents txtCSVOutFormat As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents ListBox1 As ListBox
    Friend WithEvents cmdOutput As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents txtOutput As TextBox
    ''' <summary>
    ''' cmboCSVOutKodierung, like cmboCSVImpKodierung further down, is a ComboBox, so a choice is
    ''' read through Text or SelectedItem, and SelectedItem is Nothing while no entry is selected.
    ''' </summary>
    Friend WithEvents cmboCSVOutKodierung As ComboBox
    Friend WithEvents Label19 As Label
    Friend WithEvents NeueVersionInstallierenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Label20 As Label
    Friend WithEvents txtCSVInHeader As TextBox
    Friend WithEvents txtStreetNumberRegexp As TextBox
    Friend WithEvents chkStreetNumberAuto As CheckBox
    Friend WithEvents gbAdressprüfung As GroupBox
    Friend WithEvents LinkLabel3 As LinkLabel
    ''' <summary>
    ''' txtGeocodingAPIKey is a plain TextBox, unlike the txtAPIKey ComboBox, so it holds one typed
    ''' value and offers no list of entries.
    ''' </summary>
    Friend WithEvents txtGeocodingAPIKey As TextBox
    Friend WithEvents chkAutoAdressCheck As CheckBox
    Friend WithEvents cmboCSVImpKodierung As ComboBox
    Friend WithEvents Label21 As Label
    Friend WithEvents GroupBox10 As GroupBox
    Friend WithEvents cmdOpenRefScan As Button
    ''' <summary>
    ''' Checked gives a Boolean, and CheckState adds an Indeterminate state only when ThreeState is
    ''' set.
    ''' </summary>
    Friend WithEvents chkScanmode As CheckBox
    Friend WithEvents txtReferenznummer As TextBox
    ''' <summary>
    ''' lblInfo is a ToolStripStatusLabel, so it also lives in a strip's Items rather than the
    ''' Controls collection, while its Text is set like any label's.
    ''' </summary>
    Friend WithEvents lblInfo As ToolStripStatusLabel
End Class
