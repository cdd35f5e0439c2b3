Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports Mono.Data.Sqlite
Imports Xunit

''' <summary>
''' A copy of the built site with its own database, served by the README's start command
''' (nginx and fastcgi-mono-server4) on free ports for the whole test run.
''' </summary>
Public Class SiteFixture
    Implements IDisposable

    ''' <summary>
    ''' Walks up from the test binaries to the folder that holds start.sh.
    ''' </summary>
    Public ReadOnly Root As String = FindRoot()
    ''' <summary>
    ''' A GUID keeps each run's copy apart from other runs and leftovers.
    ''' </summary>
    Public ReadOnly Site As String = Path.Combine(Path.GetTempPath(), "finalsettlement-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly BaseUrl As String
    Private ReadOnly server As Process

    Public Sub New()
        ' Only the built binaries and Web.config are copied; the site is served from this copy.
        Directory.CreateDirectory(Path.Combine(Site, "bin"))
        For Each file As String In Directory.GetFiles(Path.Combine(Root, "src", "bin"))
            IO.File.Copy(file, Path.Combine(Site, "bin", Path.GetFileName(file)))
        Next
        IO.File.Copy(Path.Combine(Root, "src", "Web.config"), Path.Combine(Site, "Web.config"))
        ' The web port and the FastCGI port are each taken from FreePort.
        BaseUrl = "http://127.0.0.1:" & FreePort()
        ' start.sh runs from the repository root and finds the site copy and ports through the
        ' SITE, PORT and FCGI_PORT environment variables.
        Dim start As New ProcessStartInfo("bash", "start.sh") With {.WorkingDirectory = Root, .UseShellExecute = False,
                                                                    .RedirectStandardOutput = True, .RedirectStandardError = True}
        start.EnvironmentVariables("SITE") = Site
        start.EnvironmentVariables("PORT") = New Uri(BaseUrl).Port.ToString()
        start.EnvironmentVariables("FCGI_PORT") = FreePort().ToString()
        server = Process.Start(start)
        ' Draining both redirected streams keeps the server from blocking on a full pipe.
        server.BeginOutputReadLine()
        server.BeginErrorReadLine()
        Dim client As New WebClient
        ' Polls the sign-in page up to 120 times, 500 ms apart, about a minute in all. The When
        ' filter lets the exception escape on the last attempt or once the server has exited, so
        ' the fixture fails rather than waiting.
        For attempt As Integer = 1 To 120
            Try
                client.DownloadString(BaseUrl & "/Login.aspx")
                Exit For
            Catch ex As WebException When attempt < 120 AndAlso Not server.HasExited
                Threading.Thread.Sleep(500)
            End Try
        Next
    End Sub

    Public ReadOnly Property LogFile As String
        Get
            ' The site writes its error log under its App_Data folder.
            Return Path.Combine(Site, "App_Data", "ErrorLog.txt")
        End Get
    End Property

    ''' <summary>Runs SQL on the site's database; the values are @p0, @p1, ...</summary>
    Public Function Sql(ByVal text As String, ByVal ParamArray values() As Object) As Object
        ' Opens the same database file the site uses, with a new connection for each call.
        Using con As New SqliteConnection("Data Source=" & Path.Combine(Site, "App_Data", "CAS.db")), cmd As New SqliteCommand(text, con)
            con.Open()
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            ' ExecuteScalar returns the first column of the first row, or Nothing when there is
            ' none. SQLite integers come back as Long, which is why the tests compare with 0L.
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' No receipts; the hospital's 2 decimal places and marking "Y"; user U1 may add on INS/FS.
    ''' </summary>
    Public Sub Reset()
        ' Only rows change here: the schema, the Hospital rows and any triggers are left as they
        ' are.
        Sql("DELETE FROM ReceiptBill; DELETE FROM Receipt; DELETE FROM UserRights;" &
            " UPDATE Hospital SET HospitalDecimal = 2, ProcMarking = 'Y';" &
            " INSERT INTO UserRights (UserCode, MenuId, SubMenuId, AddRight) VALUES ('U1', 'INS', 'FS', 1)")
    End Sub

    ''' <summary>Receipt number 000100 + rccSlno, with one bill of the paid and extra amounts.</summary>
    Public Sub AddReceipt(ByVal rccSlno As Integer, ByVal amount As Double, ByVal paid As Double, ByVal extra As Double)
        ' For example, rccSlno 7 gives Rc_No 000107 and customer "Customer 7". The cheque amount
        ' goes to Chqamt, and the paid and extra amounts go to the single bill's Rcn_Amount and
        ' Rcn_Etcamt.
        Sql("INSERT INTO Receipt (Rcc_Slno, Rc_No, Cuc_Name, Chqamt, Rcd_Date) VALUES (@p0, @p1, @p2, @p3, '2026-12-05 10:30:00');" &
            " INSERT INTO ReceiptBill (Rcc_Slno, Rcn_Amount, Rcn_Etcamt) VALUES (@p0, @p4, @p5)",
            rccSlno, (100 + rccSlno).ToString("000000"), "Customer " & rccSlno, amount, paid, extra)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Sends SIGTERM to the start script, then waits up to 20 s for it to end before the folder
        ' is deleted.
        Process.Start("kill", "-TERM " & server.Id).WaitForExit()
        server.WaitForExit(20000)
        Directory.Delete(Site, True)
    End Sub

    Private Shared Function FindRoot() As String
        Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until IO.File.Exists(Path.Combine(folder, "start.sh"))
            folder = Path.GetDirectoryName(folder.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        Return folder
    End Function

    Private Shared Function FreePort() As Integer
        ' Port 0 lets the system choose a free port. The listener is stopped so the server can
        ' bind that port.
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim port As Integer = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
        Return port
    End Function

End Class

''' <summary>
''' xUnit creates one SiteFixture for the whole "Site" collection and disposes it after the
''' collection's last test.
''' </summary>
<CollectionDefinition("Site")>
Public Class SiteCollection
    Implements ICollectionFixture(Of SiteFixture)
End Class
