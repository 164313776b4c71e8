' Starts the site with the README's start command, ./serve, for the tests, and ends it after them.
Public Class SiteFixture
    Implements IDisposable

    ''' <summary>
    ''' The site is expected on loopback port 8080.
    ''' </summary>
    Public ReadOnly PageAddress As New Uri("http://127.0.0.1:8080/UserControls/MessageBox.aspx")
    Public ReadOnly Client As New HttpClient()
    Private ReadOnly serve As Process

    Public Sub New()
        Dim root As String = AppContext.BaseDirectory
        ' Walks up the parent directories from the test output folder until one contains the serve
        ' script.
        Do Until File.Exists(Path.Combine(root, "serve"))
            root = Path.GetDirectoryName(root.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        Dim start As New ProcessStartInfo(Path.Combine(root, "serve")) With {
            .WorkingDirectory = root, .RedirectStandardOutput = True, .RedirectStandardError = True}
        serve = Process.Start(start)
        ' Reading the redirected streams asynchronously keeps the child's output pipes drained so
        ' it cannot block on a full buffer.
        serve.BeginOutputReadLine()
        serve.BeginErrorReadLine()
        ' The first start builds src and compiles the theme.
        Dim deadline As Date = Date.Now.AddMinutes(3)
        Do
            Try
                ' Until the server listens, .Result throws an AggregateException, which is ignored
                ' so polling continues.
                If Client.GetAsync(PageAddress).Result.IsSuccessStatusCode Then Exit Do
            Catch ex As AggregateException
            End Try
            If serve.HasExited OrElse Date.Now > deadline Then Throw New InvalidOperationException("./serve did not serve the page")
            Threading.Thread.Sleep(1000)
        Loop
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Kill(True) ends the whole process tree, including any server the script started.
        serve.Kill(True)
        serve.WaitForExit()
        Client.Dispose()
    End Sub
End Class
