Imports System.Reflection
Imports CSV2Shipcloud

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's forms in the test process: settings pointed at the stand-ins, fresh folders,
''' the main window opened as the program opens it, and modal dialogs answered from code.
''' </summary>
Public Module TestHost
    Public Const ApiKey As String = "TESTKEY-0001"
    Public Const OtherApiKey As String = "TESTKEY-0002"
    Public ReadOnly RepositoryRoot As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", ".."))
    Public ReadOnly StandinRecord As String = If(Environment.GetEnvironmentVariable("STANDIN_RECORD"), "/tmp/standin_record.txt")

    Friend ReadOnly Property Settings As Global.CSV2Shipcloud.My.MySettings
        Get
            Return Global.CSV2Shipcloud.My.MySettings.Default
        End Get
    End Property

    ''' <summary>
    ''' Baseline settings against the stand-ins, new input, work and output folders, and an empty
    ''' data folder. Returns the folder that holds the three.
    ''' </summary>
    Public Function ResetEnvironment() As String
        Dim root As String = Path.Combine(Path.GetTempPath(), "csv2shipcloud-test-" & Guid.NewGuid.ToString("N").Substring(0, 8))
        For Each folder In {"in", "work", "out"}
            Directory.CreateDirectory(Path.Combine(root, folder))
        Next
        For Each name In {"shippings.xml", "apikeys.txt", "adresses.xml"}
            File.Delete(GetDataDir() & name)
        Next
        File.Delete(StandinRecord)
        With Settings
            .APIBase = "localhost:8443"
            .APIKey = ApiKey
            .LicenseServerURL = "http://localhost:8082/license"
            .UpdateCheckURL = "http://localhost:8083/version.txt"
            .UpdateDownloadURL = "http://localhost:8083/setup.exe"
            .Eingabeverzeichnis = Path.Combine(root, "in")
            .Arbeitsverzeichnis = Path.Combine(root, "work")
            .Ausgabeverzeichnis = Path.Combine(root, "out")
            .ScanInterval = 1000
            .Autostart = False
            .AskForData = 0
            .LabelGeneration = 2
            .MinAutoQuality = 0
            .UseGeocoding = False
            .UseMapping = False
            .MappingFile = ""
            .CSVInHeader = ""
            .ValueSeparatorCSVIn = ";"
            .CSVImpEncoding = "UTF-8"
            .CSVOutEncoding = "UTF-8"
            .CSVOutFileFormat = "labels_<CARRIER>.csv"
            .CSVOutHeader = "ref;tracking"
            .CSVOutFormat = "<REFERENCE_NUMBER>;<TRACKING_NUMBER>"
            .StreetNumberAuto = False
            .PackstationAuto = False
            .FilterMail = ""
            .DefaultFromUsed = False
            .AutoPrint = False
            .AutoOpen = False
            .PrintSetting = 0
            .UseOwnScript = False
            .UseOwnScriptBeforeImport = False
            .TrimValues = True
            .Scanmode = False
            .GridColumnIndexes = Nothing
            ' Saved, so that the settings upgrade at the window's start reloads these values.
            .Save()
        End With
        Return root
    End Function

    ''' <summary>
    ''' Creates and shows the main window as the program does, and lets its Shown handler run (the
    ''' update question is answered No, the licence refusal is closed).
    ''' </summary>
    Public Function OpenMainForm(Optional answers As ModalAnswers = Nothing) As frmCSV2Shipcloud
        Dim form As New frmCSV2Shipcloud()
        If answers Is Nothing Then
            ' Answers No to any message box for as long as the window is open.
            Dim own As New ModalAnswers()
            AddHandler form.FormClosed, Sub() own.Dispose()
            answers = own
        End If
        ' Dialogs a failed test left open go with the window.
        AddHandler form.FormClosed, Sub()
                                        For Each other In Application.OpenForms.Cast(Of Form).Where(Function(f) f IsNot form).ToList()
                                            other.Close()
                                        Next
                                    End Sub
        form.Show()
        Pump(Function() answers.Messages.Any(Function(m) m.Text = LicenseStatus))
        Return form
    End Function

    ''' <summary>
    ''' Processes window messages until the condition holds, at most the given time.
    ''' </summary>
    Public Sub Pump(Optional until As Func(Of Boolean) = Nothing, Optional milliseconds As Integer = 10000)
        Dim stopAt As Date = Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            If until IsNot Nothing AndAlso until() Then Return
            Threading.Thread.Sleep(20)
        Loop While Now < stopAt
    End Sub

    ''' <summary>
    ''' Calls a private member of a form, the way its event wiring would.
    ''' </summary>
    Public Function CallPrivate(target As Object, name As String, ParamArray args As Object()) As Object
        Return target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(target, args)
    End Function

    ''' <summary>
    ''' Runs one tick of a Windows Forms timer, as the timer itself raises it.
    ''' </summary>
    Public Sub Tick(timer As Timer)
        GetType(Timer).GetMethod("OnTick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(timer, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Raises a control's LostFocus, as leaving it does.
    ''' </summary>
    Public Sub Leave(control As Control)
        GetType(Control).GetMethod("OnLostFocus", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(control, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' The log file as log4net has written it so far.
    ''' </summary>
    Public Function ReadLogFile() As String
        Using reader As New StreamReader(New FileStream(GetDataDir() & "csv2shipcloud.log", FileMode.Open, FileAccess.Read, FileShare.ReadWrite), Text.Encoding.Default)
            Return reader.ReadToEnd()
        End Using
    End Function

    ''' <summary>
    ''' The shipments as saved in shippings.xml.
    ''' </summary>
    Public Function SavedShipments() As DataSetShippings.ShippingsDataTable
        Dim saved As New DataSetShippings()
        saved.ReadXml(GetShippingsXMLPath())
        Return saved.Shippings
    End Function

    ''' <summary>
    ''' A request for a shipment kept by the API stand-in, authorised with the given key.
    ''' </summary>
    Public Function ShipmentRequest(shipcloudId As String, key As String) As Net.HttpWebRequest
        Dim request = CType(Net.WebRequest.Create("https://localhost:8443/v1/shipments/" & shipcloudId), Net.HttpWebRequest)
        request.Headers("Authorization") = "Basic " & Convert.ToBase64String(Text.Encoding.ASCII.GetBytes(key & ":"))
        Return request
    End Function

    Public Function RowsOf(form As frmCSV2Shipcloud) As List(Of DataSetShippings.ShippingsRow)
        Return form.DataSetShippings.Shippings.Rows.Cast(Of DataSetShippings.ShippingsRow).ToList()
    End Function

    ''' <summary>
    ''' Selects the grid rows of the given shipments.
    ''' </summary>
    Public Sub SelectRows(form As frmCSV2Shipcloud, ParamArray rows As DataSetShippings.ShippingsRow())
        form.grdLabels.ClearSelection()
        For Each gridRow As DataGridViewRow In form.grdLabels.Rows
            If rows.Any(Function(r) CInt(gridRow.Cells("ID").Value) = r.ID) Then gridRow.Selected = True
        Next
    End Sub
End Module

''' <summary>
''' While it lives, answers every message box with a fixed answer and records its caption and text,
''' and hands each new dialog of a registered type to its action once.
''' </summary>
Public Class ModalAnswers
    Implements IDisposable

    Public Class Message
        Public Caption As String
        Public Text As String
    End Class

    Public ReadOnly Messages As New List(Of Message)
    Public Answer As DialogResult
    Private ReadOnly actions As New Dictionary(Of Type, Action(Of Form))
    Private ReadOnly handled As New HashSet(Of Form)
    Private WithEvents timer As New Timer With {.Interval = 50}

    Public Sub New(Optional answer As DialogResult = DialogResult.No)
        Me.Answer = answer
        timer.Start()
    End Sub

    Public Sub OnDialog(Of T As Form)(action As Action(Of T))
        actions(GetType(T)) = Sub(f) action(CType(f, T))
    End Sub

    Private Sub timer_Tick(sender As Object, e As EventArgs) Handles timer.Tick
        For Each form As Form In Application.OpenForms.Cast(Of Form).ToList()
            If handled.Contains(form) OrElse Not form.Visible Then Continue For
            If form.GetType.Name = "MessageBoxForm" Then
                handled.Add(form)
                Dim field = form.GetType.GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                Messages.Add(New Message With {.Caption = form.Text, .Text = If(field Is Nothing, "", CStr(field.GetValue(form)))})
                form.DialogResult = Answer
            ElseIf actions.ContainsKey(form.GetType) Then
                handled.Add(form)
                Dim dialog = form
                AddHandler dialog.VisibleChanged, Sub() If Not dialog.Visible Then handled.Remove(dialog)
                form.BeginInvoke(Sub() actions(dialog.GetType)(dialog))
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Stop()
        timer.Dispose()
    End Sub
End Class

Public Module Shipments
    ''' <summary>
    ''' Adds a complete shipment row as the new-shipment button does and sets the given columns
    ''' ("Name=Value") over the defaults.
    ''' </summary>
    Public Function AddShipment(form As frmCSV2Shipcloud, ParamArray fields As String()) As DataSetShippings.ShippingsRow
        Dim row = form.DataSetShippings.Shippings.AddShippingsRow(
            "dhl", "", "Eva", "Muster", "", "Hauptstraße", "5", "Dresden", "01067", "", "DE", "20", "10", "30", "2",
            "R-1", "", "", "", "", "", "", False, "", "", "", "standard", "", "",
            "", "EUR", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "",
            "", "", "", "", "", "", "", "", Date.MinValue, Date.MinValue, False, "")
        For Each field In fields
            Dim parts = field.Split({"="c}, 2)
            row(parts(0)) = parts(1)
        Next
        form.DataSetShippings.AcceptChanges()
        Return row
    End Function
End Module
