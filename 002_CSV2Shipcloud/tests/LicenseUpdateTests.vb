Imports CSV2Shipcloud

''' <summary>
''' The licence check against the refusing licence stand-in, the update check and install against an
''' update stand-in, and the About dialog.
''' </summary>
Public Class LicenseUpdateTests

    ''' <summary>
    ''' Starts the built program in its own data folders, with its settings pointed at the stand-ins
    ''' and an update stand-in that answers the given version text. Returns the program's log once
    ''' it has asked for the version (and had a moment to act on the answer).
    ''' </summary>
    Private Shared Function RunProgramAgainstUpdate(version As String) As String
        ' Each run gets its own scratch folder, named with eight hex characters of a new GUID, so
        ' repeated runs in one test do not read each other's server or program logs.
        Dim scratch = Path.Combine(Path.GetTempPath(), "csv2shipcloud-program-" & Guid.NewGuid.ToString("N").Substring(0, 8))
        Directory.CreateDirectory(scratch)
        Dim exe = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CSV2Shipcloud.exe")
        Dim serverLog = Path.Combine(scratch, "update.log")
        ' The program log is expected under the config folder that run sets through
        ' XDG_CONFIG_HOME below, so this path only holds while both use the same scratch folder.
        Dim programLog = Path.Combine(scratch, "config", "CSV2Shipcloud", "csv2shipcloud.log")
        ' run starts a process without the shell so its environment can be set; pointing both XDG
        ' variables into scratch keeps the program's settings and data apart from every other run.
        ' With wait True it blocks until the process exits; otherwise it returns the running
        ' process for the caller to kill.
        Dim run = Function(command As String, args As String, wait As Boolean) As Process
                      Dim info As New ProcessStartInfo(command, args) With {.UseShellExecute = False}
                      info.EnvironmentVariables("XDG_CONFIG_HOME") = Path.Combine(scratch, "config")
                      info.EnvironmentVariables("XDG_DATA_HOME") = Path.Combine(scratch, "data")
                      Dim started = Process.Start(info)
                      If wait Then started.WaitForExit()
                      Return started
                  End Function
        ' The settings must be written before the program starts, so this step waits; the script
        ' gets the exe path followed by key=value pairs for the address and key settings.
        run("python3", Path.Combine(RepositoryRoot, "stubs", "point_settings.py") & " " & exe & " APIBase=localhost:8443 APIKey=" & ApiKey &
            " LicenseServerURL=http://localhost:8082/license UpdateCheckURL=http://localhost:8093/version.txt", True)
        ' sh -c redirects the server's output into serverLog, which is how the test sees the
        ' program's requests; exec makes python replace the shell, so server.Kill stops the server
        ' itself. The version is quoted so text with spaces, as in the last case below, arrives as
        ' one argument.
        Dim server = run("sh", "-c 'exec python3 " & Path.Combine(RepositoryRoot, "stubs", "update", "update_standin.py") & " --port 8093 --version """ & version & """ --setup /dev/null > " & serverLog & " 2>&1'", False)
        ' The program is not waited on; it keeps running until Finally kills it.
        Dim program = run("mono", exe, False)
        Try
            Dim asked = Function() File.Exists(serverLog) AndAlso File.ReadAllText(serverLog).Contains("GET /version.txt?version=2.5.0.0&")
            Pump(asked, 30000)
            ' asked is checked again after the wait, so the test fails if the program never asked
            ' for the version.
            Assert.True(asked())
            ' A second, shorter wait gives the program time to log its notice; for versions that
            ' are not newer it simply runs out.
            Pump(Function() File.Exists(programLog) AndAlso File.ReadAllText(programLog, Text.Encoding.Default).Contains("Neue Version"), 3000)
            ' A missing log yields empty text, so the DoesNotContain checks pass instead of
            ' throwing.
            Return If(File.Exists(programLog), File.ReadAllText(programLog, Text.Encoding.Default), "")
        Finally
            ' Both processes are killed even when an assertion fails, so the next run can use the
            ' same port again.
            program.Kill()
            server.Kill()
        End Try
    End Function

    <Fact>
    Public Sub LicenceRefusalDisablesWorkerAndLabelsAndShowsTheServersStatus()
        ResetEnvironment()
        Using answers As New ModalAnswers()
            Dim form = OpenMainForm(answers)
            Try
                ' The expected status ends with the machine's computer ID, the same value the form
                ' shows in txtComputerID.
                Dim status = "Keine gültige Lizenz für Auth-Code " & GetComputerID() & "."
                Assert.Equal(status, LicenseStatus)
                Assert.Equal(GetComputerID(), form.txtComputerID.Text)
                Assert.False(form.cmdStartWorker.Enabled)
                Assert.False(form.cmdCreateLabel.Enabled)

                ' Clearing first means the Contains check below only sees messages raised by the
                ' button click.
                answers.Messages.Clear()
                form.tabTabmain.SelectedTab = form.tabKonfiguration
                ' After the refusal the vendor page is opened, which fails here (no desktop opener).
                Record.Exception(Sub() form.cmdCheckLic.PerformClick())
                ' The click repeats the refusal with exactly the status text from the start-up
                ' check.
                Assert.Contains(answers.Messages, Function(m) m.Text = status)
                ' After a second refusal the worker button stays disabled.
                Assert.False(form.cmdStartWorker.Enabled)
            Finally
                form.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub UnreachableLicenceServerIsAFailure()
        ResetEnvironment()
        ' Port 1 on localhost serves as an address where nothing answers.
        Settings.LicenseServerURL = "http://localhost:1/license"
        ' An unreachable server counts as a failed check, not as a pass, and leaves
        ' LicenseCodeValid False.
        Assert.False(CheckLicense())
        Assert.StartsWith("Lizenz konnte nicht geprüft werden: ", LicenseStatus)
        Assert.False(LicenseCodeValid)
    End Sub

    <Fact>
    Public Sub TheRunningProgramFlagsOnlyANewerVersion()
        Assert.Contains("Neue Version verfügbar: 2.5.1.0", RunProgramAgainstUpdate("2.5.1.0"))
        Assert.DoesNotContain("Neue Version", RunProgramAgainstUpdate("2.5.0.0"))
        Assert.DoesNotContain("Neue Version", RunProgramAgainstUpdate("2.4.10.0"))
        Assert.DoesNotContain("Neue Version", RunProgramAgainstUpdate("Wartung bis 12 Uhr"))
    End Sub

    <Fact>
    Public Sub UnreachableUpdateServerIsOnlyLogged()
        ResetEnvironment()
        Settings.UpdateCheckURL = "http://localhost:1/version.txt"
        Using answers As New ModalAnswers()
            Dim form = OpenMainForm(answers)
            Try
                Dim title = form.Text
                answers.Messages.Clear()
                ' The private timer handler is invoked directly instead of waiting for the timer
                ' to fire.
                CallPrivate(form, "TimerUpdateCheck_Tick", form, EventArgs.Empty)
                ' A failed check must leave the title as it was and show no dialog; its only trace
                ' is a DEBUG line in the log.
                Assert.Equal(title, form.Text)
                Assert.Empty(answers.Messages)
                Assert.Contains("DEBUG Fehler beim Versionscheck", ReadLogFile())
            Finally
                form.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub InstallNewVersionDownloadsAndStartsTheSetup()
        ResetEnvironment()
        Dim record = Path.Combine(Path.GetTempPath(), "csv2shipcloud_setup_ran.txt")
        ' The record is deleted first, so the file found afterwards can only come from this click.
        File.Delete(record)
        Dim form = OpenMainForm()
        Try
            form.NeueVersionInstallierenToolStripMenuItem.PerformClick()
            ' Download and start finish after PerformClick returns, so the test waits for the
            ' record to appear.
            Pump(Function() File.Exists(record), 15000)
            Assert.True(File.Exists(record))
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub AboutShowsProductNameAndVersion()
        ResetEnvironment()
        Using answers As New ModalAnswers()
            Dim shown As String = Nothing
            ' The handler copies both labels and presses OK, so the modal About call returns to
            ' the menu click.
            answers.OnDialog(Of frmAbout)(Sub(about)
                                              shown = about.lblProductName.Text & " " & about.lblVersion.Text
                                              about.OK_Button.PerformClick()
                                          End Sub)
            Dim form = OpenMainForm(answers)
            Try
                form.ÜberCSV2ShipcloudToolStripMenuItem.PerformClick()
                ' Product name and version label, joined with one space.
                Assert.Equal("Shipcloud MultiCarrierClient Version 2.5.0.0", shown)
            Finally
                form.Close()
            End Try
        End Using
    End Sub
End Class
