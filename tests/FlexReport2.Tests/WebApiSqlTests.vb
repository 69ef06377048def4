Imports System.Net

''' <summary>
''' Web API and SQL outputs: the Web API jobs post to an HttpListener that the test starts on
''' 127.0.0.1 (the setting WebApiEndPoint points at it); the SQL jobs reach the connection to a
''' closed port of this machine.
''' </summary>
Public Class WebApiSqlTests
    ''' <summary>
    ''' Nothing listens on port 1 of this machine, so the connection fails, within the 2-second
    ''' timeout at most.
    ''' </summary>
    Private Const SqlConn As String = "Server=127.0.0.1,1;Database=PIN;Trusted_Connection=true;Connect Timeout=2"

    ''' <summary>A listener on 127.0.0.1 that answers one POST with the given status code and
    ''' records its body and headers.</summary>
    Private Class OneShotListener
        Public ReadOnly Url As String
        Public Body As String
        Public Headers As Specialized.NameValueCollection
        Private ReadOnly l As New HttpListener
        Private ReadOnly t As Threading.Thread

        Public Sub New(ByVal status As Integer)
            Dim port As Integer
            ' Binding port 0 lets the system pick a free port, which is released again for
            ' HttpListener to use.
            Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
            probe.Start() : port = CType(probe.LocalEndpoint, IPEndPoint).Port : probe.Stop()
            Url = "http://127.0.0.1:" & port & "/cmm/inspection/"
            l.Prefixes.Add(Url)
            l.Start()
            ' The thread serves exactly one request. GetContext blocks until the POST arrives,
            ' then the body and headers are kept and the given status returned. As a background
            ' thread, it does not keep the process alive if nothing is posted.
            t = New Threading.Thread(
                Sub()
                    Dim c As HttpListenerContext = l.GetContext()
                    Using r As New StreamReader(c.Request.InputStream)
                        Body = r.ReadToEnd()
                    End Using
                    Headers = c.Request.Headers
                    c.Response.StatusCode = status
                    c.Response.Close()
                End Sub)
            t.IsBackground = True
            t.Start()
        End Sub

        Public Sub Finish()
            ' The wait of up to 5 seconds lets the request finish before the test reads Body and
            ' Headers.
            t.Join(5000)
            l.Close()
        End Sub
    End Class

    <Fact>
    Public Sub ApiModulePostsTheInspectionToTheEndPoint()
        Dim srv As New OneShotListener(200)
        ' The key is expected back verbatim as the Authorization header.
        Prepare(Exchange, "WebApiEndPoint", srv.Url, "WebApiKey", "Bearer k-1", "WebApiContentType", "application/json")
        RunMain({"/API"})
        srv.Finish()
        Assert.Empty(Messages)
        Assert.Equal("Bearer k-1", srv.Headers("Authorization"))
        Assert.Equal("application/json", srv.Headers("Content-Type"))
        Assert.Contains("""SHAFT-01""", srv.Body)
        Assert.Contains("DIAM1", srv.Body)
    End Sub

    <Fact>
    Public Sub ExportWebApiWritesOutJsonAndShowsTheErrorOfANon200Answer()
        Dim srv As New OneShotListener(201)
        ' Inspections.xml is written from the exchange file, with LoadLastDimensions True, so the
        ' main window has an inspection to export.
        Prepare(Exchange, "WebApiEndPoint", srv.Url, "LoadLastDimensions", "True")
        WriteInspectionsXml(Exchange)
        ' Deleting Out.json first ensures the comparison reads the file this run wrote.
        File.Delete("Out.json")
        RunMain({}, Sub(f)
                        Using MessageBoxCloser(Sub(g)
                                                   If TypeOf g Is frmE_WebAPI Then CType(g, frmE_WebAPI).OK_Button.PerformClick()
                                               End Sub)
                            f.lstModulesExport.SelectedIndex = ExportModes.WebAPI
                            f.butExportRun.PerformClick()
                        End Using
                    End Sub)
        srv.Finish()
        ' A status of 201 is not 200, so the export reports it, and the message text is compared
        ' verbatim. No key was set, so Prepare's default key appears in the header.
        Assert.Equal({"Error sending report via Web API : Request failes. Receievd HTTP Created"}, Messages.ToArray)
        Assert.Equal(File.ReadAllText("Out.json"), srv.Body)
        Assert.Equal("Bearer <API_KEY>", srv.Headers("Authorization"))
    End Sub

    <Fact>
    Public Sub ToSQLDataSetFillsOnePieceRowAndOneRowPerDimension()
        Dim src As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".txt")
        File.WriteAllText(src, Exchange)
        Dim d As New clsInspections
        d.LoadInspectionFromTXT(src, "1", 3, "", 0)
        ' Deviations, limits and out-of-tolerance flags for inspection 0 are computed first, as
        ' ToSQLDataSet's Pass columns depend on them.
        d.CalcDev(0) : d.CalcSL(0) : d.CalcOOT(0)
        Dim sql As New SQLInterfacS
        Assert.True(d.ToSQLDataSet(0, sql.DS, 3, "Drawing|Nope|Part"))
        Dim piece As Object() = sql.DS.Tables("Inspections").Rows.Cast(Of DataRow).Single.ItemArray
        ' Pass is expected False for the piece; consistent with this, POS1 measures 0.137 against
        ' an upper tolerance of 0.1.
        Assert.Equal({1L, False}, {piece(0), piece(2)})
        ' The trace list is Drawing|Nope|Part. The asserts expect DRW-7, an empty value for the
        ' unknown name Nope, then SHAFT-01.
        Assert.Equal({"DRW-7", "", "SHAFT-01", ""}, piece.Skip(3).Take(4).Select(Function(o) o.ToString))
        ' the columns in the order that SendDSToSQL sends them: ..., Nom, UT, LT, Meas, Pass
        Dim cols As String() = {"MeasurementID", "InspectionID", "DimName", "DimEval", "Nominal", "UT", "LT", "Measured", "Pass"}
        Dim rows = sql.DS.Tables("Measurements").Rows.Cast(Of DataRow).Select(Function(r) cols.Select(Function(c) r(c)).ToArray).ToList
        Assert.Equal(New Object() {1L, 1L, "DIAM1", "D", 10.0, 0.05, -0.05, 10.012, True}, rows(0))
        Assert.Equal(New Object() {2L, 1L, "POS1", "TP", 0.0, 0.1, -99999.0, 0.137, False}, rows(1))
    End Sub

    <Fact>
    Public Sub SqlModuleEndsInTheConnectionMessage()
        Prepare(Exchange, "SQL_ConnString", SqlConn)
        RunMain({"/SQL"})
        Dim expected As String = Nothing
        Try
            ' Opening the same connection here yields SqlClient's own message for comparison. Only
            ' its first line is compared.
            Call New SqlClient.SqlConnection(SqlConn).Open()
        Catch ex As SqlClient.SqlException
            expected = ex.Message
        End Try
        ' SqlClient lists one line per connection attempt, and their number varies
        Assert.Equal(expected.Split(vbLf)(0), Messages.Single.Split(vbLf)(0))
    End Sub
End Class
