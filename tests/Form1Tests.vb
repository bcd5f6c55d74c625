Imports Xunit

''' <summary>
''' Each test drives the real Form1 and reads what it shows by closing every other open form on a
''' timer.
''' </summary>
Public Class Form1Tests
    ' Runs action while a timer reads and closes each form but keep (message boxes, or the started window).
    Private Shared Function Shown(keep As Form, action As Action) As List(Of String)
        Dim seen As New List(Of String)
        ' A 100 ms WinForms timer ticks on the UI thread while a modal box from action waits, so
        ' it can read and close that box.
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       ' ToArray snapshots OpenForms first, because closing a form
                                       ' changes that collection during the loop.
                                       For Each f In Application.OpenForms.Cast(Of Form).Where(Function(o) o IsNot keep).ToArray()
                                           ' When the form's type has a non-public msgbox_text
                                           ' field, its value is recorded; otherwise the form's
                                           ' caption is.
                                           Dim text = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                           seen.Add(If(text Is Nothing, f.Text, text.GetValue(f)))
                                           f.Close()
                                       Next
                                   End Sub
            timer.Start()
            action()
        End Using
        Return seen
    End Function

    Private Shared Function Click(form As TokenSetting.Form1, port As Integer, password As String) As List(Of String)
        form.Controls("txPort").Text = port
        form.Controls("txPassword").Text = password
        ' Runs the Set Token button's click handler as the action, so any boxes it opens are
        ' captured.
        Return Shown(form, AddressOf CType(form.Controls("btSetToken"), Button).PerformClick)
    End Function

    Private Shared Function FreePort() As Integer
        ' Binding to port 0 makes the system choose an unused port, which is read back before the
        ' listener stops.
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        FreePort = CType(listener.LocalEndpoint, Net.IPEndPoint).Port
        listener.Stop()
    End Function

    <Fact> Sub StartOpensTheSetTokenWindow()
        Dim program = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TokenSetting.exe")
        ' With nothing kept, the timer also closes the started main window, which lets
        ' ExecuteAssembly return.
        Assert.Equal({"Set Token"}, Shown(Nothing, Sub() AppDomain.CurrentDomain.ExecuteAssembly(program)))
    End Sub

    <Fact> Sub SetTokenSendsTheTokenOnlyWithThePassword()
        Dim port = FreePort()
        Dim service = Process.Start(New ProcessStartInfo("mono", "TokenService.exe " & port) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory})
        Try
            ' Polls for up to about ten seconds, at 100 ms per try, until the service accepts a
            ' connection.
            For tries = 1 To 100
                Try
                    Using New Net.Sockets.TcpClient("localhost", port) : End Using
                    Exit For
                Catch ex As Net.Sockets.SocketException
                    Threading.Thread.Sleep(100)
                End Try
            Next
            Using form As New TokenSetting.Form1
                form.Show()
                Assert.Equal({"error"}, Click(form, port, "wrong"))
                Assert.StartsWith("StatusCode: 200", Click(form, port, "CHANGE_ME_PASSWORD").Single())
            End Using
        Finally
            service.Kill()
        End Try
        ' Standard output is read only after Kill, and it must hold exactly the one token sent by
        ' the correct-password click.
        Assert.Equal("YOUR_ACCESS_TOKEN", service.StandardOutput.ReadToEnd().Trim())
    End Sub

    <Fact> Sub SetTokenShowsTheFailureWhenNothingListens()
        Using form As New TokenSetting.Form1
            form.Show()
            Assert.Contains("Connection refused", Click(form, FreePort(), "CHANGE_ME_PASSWORD").Single())
        End Using
    End Sub
End Class
