''' <summary>
''' UpdateServer finds a free port by binding a listener to port 0 and then releasing it. It starts
''' serve.py from stubs/update on that port and waits until the server accepts a TCP connection.
''' UpdateTests gets one such server for the whole class through IClassFixture. OpenCheck points
''' Common.UpdateHost at the server and shows Frm_UpDate as a manual check. The tests cover a newer
''' release, a missing release file, ChkVersionType's results, and the startup check keeping "Don't
''' remind anymore" across starts.
''' </summary>
Public Class UpdateServer
    Implements IDisposable
    Public ReadOnly Port As Integer
    Private ReadOnly Server As Process

    Public Sub New()
        Dim l As New System.Net.Sockets.TcpListener(System.Net.IPAddress.Loopback, 0)
        l.Start()
        Port = CType(l.LocalEndpoint, System.Net.IPEndPoint).Port
        l.Stop()
        Dim root As String = System.IO.Path.GetFullPath(System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/update"))
        Server = Process.Start(New ProcessStartInfo("python3", "serve.py " & Port) With {.WorkingDirectory = root, .UseShellExecute = False, .RedirectStandardError = True, .RedirectStandardOutput = True})
        ' The loop makes up to 50 connection attempts, 100 ms apart, about five seconds in all.
        ' The first accepted connection ends the wait.
        For i As Integer = 1 To 50
            Try
                Using c As New System.Net.Sockets.TcpClient("127.0.0.1", Port)
                End Using
                Exit For
            Catch ex As Exception
                Threading.Thread.Sleep(100)
            End Try
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Server.Kill()
    End Sub
End Class

Public Class UpdateTests
    Implements IClassFixture(Of UpdateServer)
    Private ReadOnly Srv As UpdateServer

    Public Sub New(ByVal srv As UpdateServer)
        Me.Srv = srv
    End Sub

    Private Function OpenCheck(ByVal host As String) As HAT.Frm_UpDate
        Common.UpdateHost = host
        Common.Language = Common._Language.英文
        ' True makes this a user-started check, unlike ProgramTests.Launch, which clears the flag.
        HAT.Define.Click_OnLineUpdate = True
        Dim f As New HAT.Frm_UpDate
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    <Fact>
    Public Sub NewerVersionOffersUpgrade()
        Dim f = OpenCheck("127.0.0.1:" & Srv.Port)
        ' Label1 shows the current and latest versions on two lines joined by vbCrLf.
        Assert.Equal("Current Version:V1.0.0.0" & vbCrLf & "Latest  Version:V1.0.0.1", f.Label1.Text)
        Assert.True(f.Button1.Enabled)
        Assert.Equal("V1.0.0.1  2026-12-01", f.TreeView1.Nodes(0).Text)
        Assert.Equal("Communication page display fixed", f.TreeView1.Nodes(0).Nodes(0).Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub MissingReleaseFileSaysNotUploaded()
        ' Nothing is served under "/none", so the dialog shows the not-uploaded message and keeps
        ' Button1 disabled.
        Dim f = OpenCheck("127.0.0.1:" & Srv.Port & "/none")
        Assert.Equal(Mod_Define.Info(Mod_Define.info_Text.该型号控制器的测试软件尚未上传), f.Label1.Text)
        Assert.False(f.Button1.Enabled)
        f.Close()
    End Sub

    <Fact>
    Public Sub ChkVersionTypeResults()
        Dim f As New HAT.Frm_UpDate
        Assert.Equal(0, CInt(f.ChkVersionType("1.0.0.0", "V1.0.0.1")))
        Assert.Equal(1, CInt(f.ChkVersionType("1.0.1.0", "V1.0.0.9")))
        Assert.Equal(1, CInt(f.ChkVersionType("1.0.0.0", "1.0.0.0")))
        Assert.Equal(1, CInt(f.ChkVersionType("1.0.0.10", "1.0.0.9")))
        Assert.Equal(0, CInt(f.ChkVersionType("1.0.0.9", "V1.0.0.10")))
        Assert.Equal(2, CInt(f.ChkVersionType("1.0.a.0", "1.0.0.1")))
        Assert.Equal(3, CInt(f.ChkVersionType("1.0.0.0", "1.0")))
    End Sub
    ''' <summary>The check at start: no server opens the main window at once; a newer version shows the dialog; "Don't remind anymore" is kept for the next start.</summary>
    <Fact>
    Public Sub StartShowsNewerVersionUntilToldNotToRemind()
        Dim l As New System.Net.Sockets.TcpListener(System.Net.IPAddress.Loopback, 0)
        l.Start()
        ' Stopping the listener leaves a port with nothing listening, so the first startup check
        ' cannot reach any server.
        Dim closedPort As Integer = CType(l.LocalEndpoint, System.Net.IPEndPoint).Port
        l.Stop()
        ' Only visible Frm_UpDate forms count, so a check that closed itself is not reported.
        Dim checks = Function() Application.OpenForms.OfType(Of HAT.Frm_UpDate)().Where(Function(f) f.Visible).ToArray()
        Dim main As Global.HP16S100.Form1 = Nothing
        Try
            System.IO.File.WriteAllText(Common.InitFileName(), "<Init><Language>1</Language><UpdateHost>127.0.0.1:" & closedPort & "</UpdateHost></Init>")
            main = ProgramTests.Launch()
            ' With no server reachable, Form1 is shown at once and no dialog remains.
            Assert.True(main.Visible)
            Assert.Empty(checks())
            main.Close()
            System.IO.File.WriteAllText(Common.InitFileName(), "<Init><Language>1</Language><UpdateHost>127.0.0.1:" & Srv.Port & "</UpdateHost></Init>")
            main = ProgramTests.Launch()
            ' When a newer version exists, Form1 stays hidden until the dialog is dismissed.
            Assert.False(main.Visible)
            Dim check = checks().Single()
            Assert.Equal("Current Version:V1.0.0.0" & vbCrLf & "Latest  Version:V1.0.0.1", check.Label1.Text)
            ' Ticking CheckBox1 before Button2 shows Form1. The third Launch, with the same
            ' Init.xml, then skips the dialog, which proves the choice was kept.
            check.CheckBox1.Checked = True
            check.Button2.PerformClick()
            Assert.True(main.Visible)
            Assert.Empty(checks())
            main.Close()
            main = ProgramTests.Launch()
            Assert.True(main.Visible)
            Assert.Empty(checks())
        Finally
            main.Close()
            ' Deleting Init.xml keeps its UpdateHost from reaching later tests.
            System.IO.File.Delete(Common.InitFileName())
        End Try
    End Sub
End Class
