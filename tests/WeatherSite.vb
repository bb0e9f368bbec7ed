''' <summary>
''' Serves the stand-in weather-data site, stubs/weather-site, as the README does: Python's own
''' static server on a free port of 127.0.0.1.
''' </summary>
Public Class WeatherSite
    Implements IDisposable

    ''' <summary>
    ''' This path climbs four levels from the test output folder to stubs/weather-site.
    ''' </summary>
    Public ReadOnly Folder As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs", "weather-site"))
    Public ReadOnly Url As String
    Private ReadOnly server As Process

    Public Sub New()
        ' Port 0 lets the system pick a free port. The listener is then stopped so python can bind
        ' to that port.
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        Dim port As Integer = CType(listener.LocalEndpoint, Net.IPEndPoint).Port
        listener.Stop()
        Url = "http://127.0.0.1:" & port & "/"
        ' Standard error is redirected and read asynchronously, so the server's request log is
        ' drained rather than left in the pipe.
        server = Process.Start(New ProcessStartInfo("python3", "-m http.server " & port & " --bind 127.0.0.1 --directory """ & Folder & """") With {.UseShellExecute = False, .RedirectStandardError = True})
        server.BeginErrorReadLine()
        ' The loop polls up to 100 times, 100 ms apart, until the server answers. A WebException
        ' means it is not listening yet.
        For i As Integer = 1 To 100
            Try
                Using client As New Net.WebClient
                    client.DownloadString(Url)
                End Using
                Exit For
            Catch ex As Net.WebException
                Threading.Thread.Sleep(100)
            End Try
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        server.Kill()
        server.Dispose()
    End Sub
End Class
