' Drives frmMain as a user would: shown as Sub Main shows it, lists filled, its own buttons pressed.
' Downloads come from a listener on 127.0.0.1 that serves what each test puts in "served"; every
' test works in a temporary working folder of its own, since the program writes relative paths.
Public Class GrabTests
    Implements IDisposable

    ''' <summary>
    ''' Keyed by request path without its leading slash, e.g. "/a.txt" is looked up as "a.txt";
    ''' tests fill it before pressing a button, and the server thread reads it.
    ''' </summary>
    Private ReadOnly served As New Dictionary(Of String, String)
    Private ReadOnly server As New HttpListener
    Private ReadOnly baseUrl As String
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly startFolder As String = Directory.GetCurrentDirectory()
    Private ReadOnly form As New frmMain

    Public Sub New()
        ' Binding to port 0 lets the system pick a free loopback port; the probe is stopped so
        ' that HttpListener can claim the same port under the prefix.
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        baseUrl = "http://127.0.0.1:" & CType(probe.LocalEndpoint, IPEndPoint).Port & "/"
        probe.Stop()
        server.Prefixes.Add(baseUrl)
        server.Start()
        ' A background thread does not keep the test process alive; Serve runs until server.Close
        ' makes GetContext throw.
        Dim serving As New Threading.Thread(AddressOf Serve) With {.IsBackground = True}
        serving.Start()
        Directory.CreateDirectory(folder)
        ' The program writes relative paths, so they land in this test's folder.
        Directory.SetCurrentDirectory(folder)
        ' Showing the form creates its controls so they can be found and clicked.
        form.Show()
    End Sub

    Private Sub Serve()
        Try
            Do
                Dim context = server.GetContext()
                Dim content As String = Nothing
                If served.TryGetValue(context.Request.Url.AbsolutePath.Substring(1), content) Then
                    Dim bytes = Encoding.UTF8.GetBytes(content)
                    context.Response.OutputStream.Write(bytes, 0, bytes.Length)
                Else
                    context.Response.StatusCode = 404
                End If
                context.Response.Close()
            Loop
        Catch exp As Exception
            ' The listener was stopped.
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Close()
        server.Close()
        ' The working directory is moved back before the delete so the folder is no longer in use
        ' when it is removed.
        Directory.SetCurrentDirectory(startFolder)
        Directory.Delete(folder, True)
    End Sub

    Private Function Find(name As String) As Control
        ' Searches nested controls too; indexing (0) throws if no control has that name.
        Return form.Controls.Find(name, True)(0)
    End Function

    Private Sub Fill(names As String(), urls As String())
        ' Line i of the names pairs with line i of the URLs.
        CType(Find("txtNameList"), TextBox).Lines = names
        CType(Find("txtUrlList"), TextBox).Lines = urls
    End Sub

    ' Presses a button and returns the text of the message box that it shows, or Nothing.
    Private Function Press(name As String) As String
        Dim message As String = Nothing
        ' PerformClick does not return while a message box is open, so this timer fires inside the
        ' box's modal loop, reads its text by reflection and closes it, which lets the click
        ' finish.
        Dim closer As New Timer With {.Interval = 50}
        AddHandler closer.Tick,
            Sub()
                Dim box As Form = Nothing
                For Each open As Form In Application.OpenForms
                    If open.GetType().Name = "MessageBoxForm" Then box = open : Exit For
                Next
                If box IsNot Nothing Then
                    message = box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)
                    box.Close()
                End If
            End Sub
        closer.Start()
        CType(Find(name), Button).PerformClick()
        ' Stopped once the click returns so no later tick closes some other box; with no box
        ' shown, message stays Nothing.
        closer.Stop()
        Return message
    End Function

    <Fact>
    Public Sub GrabSavesEachUrlUnderTheNameOnItsLine()
        served("a.txt") = "alpha"
        served("b.txt") = "beta"
        Fill({"one.txt", "two.txt"}, {baseUrl & "a.txt", baseUrl & "b.txt"})
        Assert.Equal("Download Completed! 2 files downloaded.", Press("btnGrab"))
        Assert.Equal("alpha", File.ReadAllText("one.txt"))
        Assert.Equal("beta", File.ReadAllText("two.txt"))
        ' The status label must be back to "Ready" once the batch ends.
        Assert.Equal("Ready", Find("lblStatus").Text)
    End Sub

    <Fact>
    Public Sub GrabSkipsALineWhoseDownloadFails()
        served("a.txt") = "alpha"
        served("c.txt") = "gamma"
        Fill({"one.txt", "two.txt", "three.txt"}, {baseUrl & "a.txt", baseUrl & "missing", baseUrl & "c.txt"})
        Press("btnGrab")
        Assert.Equal("alpha", File.ReadAllText("one.txt"))
        Assert.False(File.Exists("two.txt"))
        Assert.Equal("gamma", File.ReadAllText("three.txt"))
    End Sub

    <Fact>
    Public Sub GrabLogsTheIndexOfTheLineThatFailed()
        served("c.txt") = "gamma"
        Fill({"one.txt", "two.txt", "three.txt"}, {baseUrl & "missing1", baseUrl & "missing2", baseUrl & "c.txt"})
        Press("btnGrab")
        Assert.Equal("gamma", File.ReadAllText("three.txt"))
        Dim log = File.ReadAllLines("error_log.txt")
        Assert.Equal(2, log.Length)
        Assert.StartsWith("1 ", log(1))
        Assert.Contains("(404)", log(1))
    End Sub

    <Fact>
    Public Sub GrabWithAnEmptyListDoesNothing()
        served("a.txt") = "alpha"
        ' With either list empty, no message box appears and nothing is written, not even an error
        ' log.
        Fill({}, {baseUrl & "a.txt"})
        Assert.Null(Press("btnGrab"))
        Fill({"one.txt"}, {})
        Assert.Null(Press("btnGrab"))
        Assert.Empty(Directory.GetFiles(folder))
    End Sub

    <Fact>
    Public Sub ClearEmptiesBothLists()
        Fill({"one.txt"}, {baseUrl & "a.txt"})
        Press("btnClear")
        Assert.Equal("", Find("txtNameList").Text)
        Assert.Equal("", Find("txtUrlList").Text)
    End Sub

    <Fact>
    Public Sub GrabSkipsALineWithNoUrlAndAppendsToTheLog()
        ' The earlier line survives and only one entry follows, so the log is appended to and the
        ' empty URL at index 1 is logged.
        File.WriteAllText("error_log.txt", "earlier" & Environment.NewLine)
        served("a.txt") = "alpha"
        served("b.txt") = "beta"
        Fill({"one.txt", "two.txt", "three.txt"}, {baseUrl & "a.txt", "", baseUrl & "b.txt"})
        Press("btnGrab")
        Assert.Equal("alpha", File.ReadAllText("one.txt"))
        Assert.Equal("beta", File.ReadAllText("three.txt"))
        Dim log = File.ReadAllLines("error_log.txt")
        Assert.Equal(2, log.Length)
        Assert.Equal("earlier", log(0))
        Assert.StartsWith("1 ", log(1))
    End Sub

    <Fact>
    Public Sub GrabEndsTheBatchAfterFiveFailuresInARow()
        ' Five consecutive failures end the batch with its own message instead of the completion
        ' count.
        Fill({"1.txt", "2.txt", "3.txt", "4.txt", "5.txt"},
             {baseUrl & "m1", baseUrl & "m2", baseUrl & "m3", baseUrl & "m4", baseUrl & "m5"})
        Assert.Equal("Too many errors. - Download Ended - ", Press("btnGrab"))
    End Sub

End Class
