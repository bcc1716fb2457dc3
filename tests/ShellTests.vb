Imports System.IO
Imports System.Net

''' <summary>
''' Tests the menu commands that reach outside the program: the SendTo shortcut and the update
''' check. For the update tests, FeedStandIn copies FeedServer.exe into a temp folder beside an
''' update.xml that names this program. It runs the server under mono on a free loopback port and
''' points WebRequest.DefaultWebProxy at it, so the update request is answered from that file.
''' Disposing it kills the server, which gives the second test a feed that cannot be read.
''' </summary>
Module ShellTests

    ''' <summary>送る toggles the SendTo shortcut, written through CreateObject("WScript.Shell").</summary>
    Public Sub SendToShortcutIsWrittenAndRemoved()
        WriteSettings()
        Dim lnk As String = Environment.GetFolderPath(Environment.SpecialFolder.SendTo) & "\" & PTstrAPPN & ".lnk"
        WithMain(Sub(frm)
                     frm.Tsm送る.PerformClick()
                     Assert(frm.Tsm送る.Checked, "menu checked")
                     ' The shortcut is read as plain text and searched for a TargetPath= entry
                     ' naming the exe in PTstrAPPF.
                     Assert(File.ReadAllText(lnk).Contains("TargetPath=" & PTstrAPPF & PTstrAPPN & ".exe"), "shortcut names the program")
                     frm.Tsm送る.PerformClick()
                     Assert(Not File.Exists(lnk), "shortcut removed when unchecked")
                 End Sub)
    End Sub

    ''' <summary>ソフトウェアの更新 reads the feed and offers a newer version's page; 1.10 is newer than the tests' 1.9.</summary>
    Public Sub UpdateCheckOffersNewerVersion()
        WriteSettings()
        Using feed As New FeedStandIn("1.10.0.0")
            ' The offer message is answered No instead of the default OK/Yes.
            Answers.Enqueue("No")
            WithMain(Sub(frm) frm.Tsm更新.PerformClick())
        End Using
        Assert(Messages.Last().StartsWith(PTstrAPPN & " のバージョン 1.10.0.0 が見つかりました。"), "newer version offered: " & Messages.Last())
    End Sub

    ''' <summary>The same version is reported as current; a feed that can't be read is reported too.</summary>
    Public Sub UpdateCheckReportsCurrentAndUnreadableFeed()
        WriteSettings()
        WithMain(Sub(frm)
                     Using feed As New FeedStandIn(Application.ProductVersion)
                         frm.Tsm更新.PerformClick()
                     End Using
                     AreEqual("ご利用の " & PTstrAPPN & " は最新版です。", Messages.Last(), "same version")
                     ' The Using block has ended and the server was killed, so this request
                     ' reaches a proxy port with nothing listening.
                     frm.Tsm更新.PerformClick()
                     AreEqual("更新情報が確認できませんでした。", Messages.Last(), "server stopped")
                 End Sub)
    End Sub

    ''' <summary>Runs stubs/FeedServer on a free loopback port with a feed for this program.</summary>
    Private Class FeedStandIn
        Implements IDisposable
        Private ReadOnly server As Process

        Sub New(ByVal version As String)
            Dim dir As String = TempDir()
            File.Copy(Path.Combine(Application.StartupPath, "FeedServer.exe"), Path.Combine(dir, "FeedServer.exe"))
            File.WriteAllText(Path.Combine(dir, "update.xml"), "<?xml version=""1.0"" encoding=""utf-8""?><SoftwareList><Software Name=""" & PTstrAPPN & """>" & _
                              "<Version>" & version & "</Version><URL>http://update.example/soft/</URL><Comment>test feed</Comment></Software></SoftwareList>")
            ' Binding port 0 lets the system choose a free port; the listener is stopped right
            ' away so the server can bind that same port.
            Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
            probe.Start()
            Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
            probe.Stop()
            server = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(dir, "FeedServer.exe") & """ " & port) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            ' Blocks until the server writes its first line, which is taken as the sign that it is
            ' ready, so no request is sent before it listens.
            server.StandardOutput.ReadLine()
            ' Requests that use the default proxy go to this server whatever host they name, so
            ' the program's update request is answered with update.xml.
            WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & port)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' WaitForExit after Kill makes sure the process has ended and its port is free before
            ' the next test.
            server.Kill()
            server.WaitForExit()
        End Sub
    End Class

End Module
