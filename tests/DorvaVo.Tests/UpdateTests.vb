Imports System.IO
Imports System.Net
Imports Microsoft.Win32

''' <summary>
''' Each test starts from a fresh database and a new Frmrss, drives the form through Ui.Run, then
''' checks the dialog texts collected in Said and what the form left behind in files, the registry
''' or its own disposal.
''' </summary>
Public Class UpdateTests
    ''' <summary>
    ''' Serves the stand-in manifest, with its version replaced, on 127.0.0.1, and routes the
    ''' program's update address there through the proxy setting while body runs.
    ''' </summary>
    Private Shared Sub Serve(ByVal version As String, ByVal body As Action)
        ' Swapping the version in the manifest lets a test serve the same version the program
        ' already reports, or a different one that makes it offer an update.
        Dim manifest As Byte() = Text.Encoding.UTF8.GetBytes(File.ReadAllText(Application.StartupPath & "/update.xml").Replace("1.0.0.0", version))
        ' Port 0 makes the system pick a free port, which is read back from LocalEndpoint when the
        ' proxy address is built.
        Dim listener As New Sockets.TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim server As New Threading.Thread(Sub()
                                               Try
                                                   ' The loop ends only when listener.Stop makes
                                                   ' AcceptTcpClient throw; the exception is swallowed,
                                                   ' and IsBackground keeps the thread from holding the
                                                   ' test process open.
                                                   Do
                                                       Using c = listener.AcceptTcpClient(), s = c.GetStream(), r As New StreamReader(s)
                                                           ' Skips the request's header lines up to the blank
                                                           ' line, so any URL asked of this proxy gets the
                                                           ' manifest; at end of stream ReadLine gives Nothing,
                                                           ' which VB compares equal to "".
                                                           While r.ReadLine() <> ""
                                                           End While
                                                           ' The headers carry Content-Length, and the Using
                                                           ' block closes the connection once the body is
                                                           ' written.
                                                           Dim head As Byte() = Text.Encoding.ASCII.GetBytes("HTTP/1.0 200 OK" & vbCrLf & "Content-Length: " & manifest.Length & vbCrLf & vbCrLf)
                                                           s.Write(head, 0, head.Length)
                                                           s.Write(manifest, 0, manifest.Length)
                                                       End Using
                                                   Loop
                                               Catch ex As Exception
                                               End Try
                                           End Sub) With {.IsBackground = True}
        server.Start()
        ' The default proxy is kept so the finally block can restore it, and tests that run later
        ' connect directly again.
        Dim direct As IWebProxy = WebRequest.DefaultWebProxy
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & CType(listener.LocalEndpoint, IPEndPoint).Port)
        Try
            body()
        Finally
            WebRequest.DefaultWebProxy = direct
            listener.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub OnlineUpdateSaysLatestForTheSameVersion()
        FreshDatabase()
        Dim f As New Frmrss
        ' With the same version, the only dialog is the up-to-date message, and the downloaded
        ' manifest is left in temp_download.
        Serve("1.0.0.0", Sub() Run(f, Sub() f.在线升级UToolStripMenuItem.PerformClick()))
        Assert.Equal({"您目前的版本已经是最新版！"}, Said)
        Assert.Contains("<version>1.0.0.0</version>", File.ReadAllText(Application.StartupPath & "/temp_download/update.xml"))
    End Sub

    <Fact>
    Public Sub OnlineUpdateAskedYesStartsTheUpdater()
        FreshDatabase()
        Dim f As New Frmrss
        Serve("9.9.9.9", Sub()
                             Run(f, Sub()
                                        Reply(DialogResult.Yes)
                                        f.在线升级UToolStripMenuItem.PerformClick()
                                    End Sub)
                         End Sub)
        Assert.Equal({"本软件已有最新版，您要将本软件更新到：9.9.9.9版吗?"}, Said)
        Assert.True(f.IsDisposed)
    End Sub

    ''' <summary>The key where Frmset keeps the check-at-start setting.</summary>
    Private Shared Function Settings() As RegistryKey
        ' CreateSubKey opens the key, creating it if missing, so reads and resets work on a
        ' profile that lacks it.
        Return Registry.CurrentUser.CreateSubKey("SOFTWARE\\doudourss")
    End Function

    <Fact>
    Public Sub SettingsAreSavedAndShownAgain()
        FreshDatabase()
        Dim f As New Frmrss
        Try
            Run(f, Sub()
                       ' Replies are taken in queue order: the first fills the Frmset opened by
                       ' ToolStripButton5, the OK answers the 设置完成！ box its save opens, and the
                       ' last checks the Frmset opened from the menu.
                       Reply(Sub(d)
                                 CType(d, Frmset).CheckBox1.Checked = True
                                 CType(d, Frmset).CheckBox2.Checked = True
                                 CType(d, Frmset).ToolStripButton1.PerformClick()
                             End Sub)
                       Reply(DialogResult.OK)
                       f.ToolStripButton5.PerformClick()
                       ' The last reply sets no DialogResult, so the same dialog is still open on
                       ' a later tick and is cancelled there, which is why Said ends with Frmset
                       ' twice.
                       Reply(Sub(d) Assert.True(CType(d, Frmset).CheckBox1.Checked And CType(d, Frmset).CheckBox2.Checked))
                       f.设置SToolStripMenuItem.PerformClick()
                   End Sub)
            Assert.Equal("1", Settings().GetValue("update"))
            Assert.Equal(Application.StartupPath & "\startup.exe", Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run").GetValue("doudourssrun"))
            Assert.Equal({"Frmset", "设置完成！", "Frmset", "Frmset"}, Said)
        Finally
            ' Resetting to 0 keeps later tests from checking for updates at start.
            Settings().SetValue("update", "0")
        End Try
    End Sub

    <Fact>
    Public Sub StartChecksForUpdatesWhenSetTo()
        FreshDatabase()
        ' The setting is written before the form is created, so the check at start sees it.
        Settings().SetValue("update", "1")
        Try
            Dim f As New Frmrss
            ' No reply is queued, so the update question is cancelled and the form stays open.
            Serve("9.9.9.9", Sub() Run(f, Sub() Assert.False(f.IsDisposed)))
        Finally
            Settings().SetValue("update", "0")
        End Try
        Assert.Equal({"本软件有文件需要更新，为确保系统拥有最新功能，建议您及时更新！" & Environment.NewLine & "您确信要更新吗？"}, Said)
    End Sub

    <Fact>
    Public Sub ExitEndsTheProgramAfterConfirmation()
        FreshDatabase()
        Dim f As New Frmrss
        Run(f, Sub()
                   ' With no reply queued, the first click's confirmation is cancelled and the
                   ' form stays; the OK queued next lets the second click end the program.
                   f.ToolStripButton7.PerformClick()
                   Assert.False(f.IsDisposed)
                   Reply(DialogResult.OK)
                   f.ToolStripButton7.PerformClick()
               End Sub)
        Assert.False(f.NotifyIcon1.Visible)
        Assert.True(f.IsDisposed)
        Assert.Empty(Application.OpenForms)
    End Sub
End Class
