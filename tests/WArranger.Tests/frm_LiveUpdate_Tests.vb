''' <summary>
''' Each test starts the update server stand-in on a folder of its own and points the standard
''' proxy setting at it, as http_proxy does for the program.
''' </summary>
Public Class frm_LiveUpdate_Tests
    Implements IDisposable

    ''' <summary>
    ''' The GUID makes the folder unique to each test instance, and Dispose deletes it.
    ''' </summary>
    Private ReadOnly site As String = IO.Path.Combine(IO.Path.GetTempPath(), "WArranger.Tests." & Guid.NewGuid().ToString)
    ''' <summary>
    ''' The server maps URL paths onto site, so a file here answers the path
    ''' /software/download/WArranger/ followed by its name.
    ''' </summary>
    Private ReadOnly download As String = IO.Path.Combine(site, "software", "download", "WArranger")
    Private ReadOnly server As Process

    Public Sub New()
        IO.Directory.CreateDirectory(download)
        ' Port 0 lets the system pick a free port, and the probe is stopped so the server can bind
        ' it.
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim port = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        ' Web requests go through this proxy whatever host they name, so they reach the local
        ' server.
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:" & port)
        server = Process.Start(New ProcessStartInfo("mono", "UpdateServer.exe " & port & " """ & site & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' The server prints its first line only after its listener has started, so waiting for
        ' that line keeps requests from arriving too early.
        server.StandardOutput.ReadLine()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Some tests have already killed the server.
        If Not server.HasExited Then server.Kill()
        IO.Directory.Delete(site, True)
    End Sub

    Private Function fnc_Open(serverVersion As String, Optional pcVersion As String = "1.0.0.0") As WArranger.frm_LiveUpdate
        ' The form checks the version while it is being shown, since the tests assert as soon as
        ' Show returns.
        IO.File.WriteAllText(IO.Path.Combine(download, "Version.txt"), serverVersion)
        Dim form As New WArranger.frm_LiveUpdate With {.str_PC_Version = pcVersion}
        form.Show()
        Return form
    End Function

    <Fact>
    Public Sub A_newer_server_version_shows_both_versions_and_enables_execute()
        Dim form = fnc_Open("1.0.0.1")
        Assert.True(form.btn_Execute_Update.Enabled)
        Assert.Equal("現在 ver. 1.0.0.0" & vbCr & "最新 ver. 1.0.0.1", form.lbl_Version.Text)
        form.Close()
    End Sub

    <Fact>
    Public Sub An_equal_server_version_says_up_to_date_with_execute_disabled()
        ' A trailing line break in Version.txt must not make equal versions differ.
        For Each serverVersion In {"1.0.0.0", "1.0.0.0" & vbCrLf}
            Dim form = fnc_Open(serverVersion)
            Assert.False(form.btn_Execute_Update.Enabled)
            Assert.StartsWith("最新版（Ver. 1.0.0.0）", form.lbl_msg.Text)
            form.Close()
        Next
    End Sub

    <Fact>
    Public Sub Versions_are_compared_by_number_not_as_text()
        Dim form = fnc_Open("10.0.0.0", "9.0.0.0")
        Assert.True(form.btn_Execute_Update.Enabled)
        form.Close()
    End Sub

    <Fact>
    Public Sub With_the_server_stopped_No_fetches_nothing()
        server.Kill()
        server.WaitForExit()
        Dim form As WArranger.frm_LiveUpdate = Nothing
        ' The box appears during Show, so the form is captured inside the action, and the helper
        ' answers the box with its last button.
        Assert.Equal({"WULF2"}, fnc_Answer_MessageBoxes(Sub() form = fnc_Open("1.0.0.1")))
        Assert.False(form.btn_Execute_Update.Enabled)
        form.Close()
    End Sub

    <Fact>
    Public Sub Each_opening_from_the_main_window_checks_the_server_again()
        IO.File.WriteAllText(IO.Path.Combine(download, "Version.txt"), "1.0.0.1")
        Dim closer As New Timer With {.Interval = 300}
        AddHandler closer.Tick,
            Sub()
                ' While a message box is open, this waits so fnc_Answer_MessageBoxes can answer it
                ' first. Otherwise it closes the update dialog so that the modal ShowDialog in the
                ' click returns.
                If Application.OpenForms.Cast(Of Form).Any(Function(f) f.GetType.Name = "MessageBoxForm") Then Exit Sub
                For Each form In Application.OpenForms.OfType(Of WArranger.frm_LiveUpdate).ToList()
                    form.Close()
                Next
            End Sub
        closer.Start()
        Main.btn_LiveUpdate.PerformClick()
        server.Kill()
        server.WaitForExit()
        ' The server stops only now, so this box proves the second click built a new form that
        ' checked again.
        Assert.Equal({"WULF2"}, fnc_Answer_MessageBoxes(Sub() Main.btn_LiveUpdate.PerformClick()))
        closer.Stop()
    End Sub

    <Fact>
    Public Sub Download_brings_the_new_exe_and_renames_the_program_to_old()
        ' The download and the renaming happen in the program's own folder.
        Dim folder = IO.Path.GetDirectoryName(GetType(WArranger.frm_LiveUpdate).Assembly.Location)
        Dim program = IO.Path.Combine(folder, "WArranger.exe")
        Dim old = IO.Path.Combine(folder, "WArranger_Old.exe")
        Dim downloaded = IO.Path.Combine(folder, "WArranger_New.exe")
        IO.File.WriteAllText(IO.Path.Combine(download, "WArranger_New.exe"), "new version")
        Dim form = fnc_Open("1.0.0.1")
        Try
            form.prc_Download()
            Assert.Equal("new version", IO.File.ReadAllText(downloaded))
            Assert.False(IO.File.Exists(program))
            Assert.True(IO.File.Exists(old))
        Finally
            ' Puts the program back under its own name, so later tests and runs still find it.
            If IO.File.Exists(old) Then IO.File.Move(old, program)
            IO.File.Delete(downloaded)
            form.Close()
        End Try
    End Sub

End Class
