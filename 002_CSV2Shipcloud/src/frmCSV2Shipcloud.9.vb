Imports System.Web
Imports RestSharp
Imports RestSharp.Extensions
Imports System.Net.Mail.MailAddress
Imports Kent.Boogaart.KBCsv
Imports log4net
Imports ShipcloudGALSAREN
Imports System.Data.Odbc
Imports ArgsReading
Imports System.Data.SqlClient
Imports System.Threading.Thread
Imports Newtonsoft.Json

Partial Public Class frmCSV2Shipcloud
    Inherits System.Windows.Forms.Form

End Class
