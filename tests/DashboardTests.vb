Imports System.Data.Odbc
Imports System.Net
Imports System.Net.Http
Imports System.Text
Imports System.Web.Script.Serialization
Imports Xunit

' Drives the running site (bash run.sh test) as the page's browser does.
Public Class DashboardTests
    ''' <summary>
    ''' Base address of the running site; all requests and redirect paths are resolved against it.
    ''' </summary>
    Private Const Site As String = "http://127.0.0.1:8080"

    ''' <summary>
    ''' Resolves a possibly relative Location header against Site and keeps only its path, dropping
    ''' any query.
    ''' </summary>
    Private Shared Function Path(ByVal answer As HttpResponseMessage) As String
        Return New Uri(New Uri(Site), answer.Headers.Location).AbsolutePath
    End Function

    <Fact>
    Public Sub DashboardSendsToSignInThenOpensForSignedInUser()
        ' Redirects are left unfollowed so each 302 can be checked; the handler's cookies carry
        ' the sign-in session to later requests.
        Using client As New HttpClient(New HttpClientHandler With {.AllowAutoRedirect = False})
            Dim answer = client.GetAsync(Site & "/Quality/QADashBoard.aspx").Result
            Assert.Equal(HttpStatusCode.Found, answer.StatusCode)
            Assert.Equal("/Login.aspx", Path(answer))
            answer = client.GetAsync(Site & "/Login.aspx?user=tester").Result
            Assert.Equal("/Quality/QADashBoard.aspx", Path(answer))
            answer = client.GetAsync(Site & "/Quality/QADashBoard.aspx").Result
            Assert.Equal(HttpStatusCode.OK, answer.StatusCode)
            Dim page = answer.Content.ReadAsStringAsync().Result
            Assert.Contains("Processing.. Please Wait...", page)
            Assert.Contains("LoadIncident:function", page)
            ' The page must hold an empty div for each of the three period types.
            For Each container In {"TODAY", "WEEKLY", "MONTHLY"}
                Assert.Contains("<div id=""" & container & """></div>", page)
            Next
        End Using
    End Sub

    Private Shared Function LoadIncident(ByVal client As HttpClient, ByVal type As String) As HttpResponseMessage
        ' Posts the JSON shape the browser script sends; type is inserted as is, so it must hold
        ' no quote characters.
        Dim body As New StringContent("{""paramData"":{""type"":""" & type & """}}", Encoding.UTF8, "application/json")
        Return client.PostAsync(Site & "/Quality/QADashBoard.aspx/LoadIncident", body).Result
    End Function

    Private Shared Function Graph(ByVal answer As HttpResponseMessage) As String
        ' ASP.NET page methods wrap their return value in a JSON object under the key d; this
        ' pulls out that string.
        Return New JavaScriptSerializer().Deserialize(Of Dictionary(Of String, String))(answer.Content.ReadAsStringAsync().Result)("d")
    End Function

    ''' <summary>
    ''' Set values are compared in document order.
    ''' </summary>
    Private Shared Sub AssertGraph(ByVal graph As String, ByVal xAxisName As String, ParamArray values As String())
        Dim g = XElement.Parse(graph)
        Assert.Equal(xAxisName, g.Attribute("xAxisName").Value)
        Assert.Equal(values, g.Elements("set").Select(Function(s) s.Attribute("value").Value).ToArray())
    End Sub

    <Fact>
    Public Sub LoadIncidentCountsEachPeriodFromTheDatabase()
        Using conn As New OdbcConnection("Driver={MariaDB Unicode};Server=localhost;Database=qa;Uid=qa;Pwd=qa")
            conn.Open()
            ' Clears the table so the counts depend only on the rows inserted next.
            Call New OdbcCommand("DELETE FROM IncidentReport", conn).ExecuteNonQuery()
            ' Each triple is days before today, HodApproved, Completed; TODAY sees the two day-0
            ' rows (2,1,1), WEEKLY adds day 7 (3,2,1), MONTHLY adds day 30 (4,2,2), and day 31
            ' falls outside every window.
            For Each report In {({0, 1, 1}), ({0, 0, 0}), ({7, 1, 0}), ({30, 0, 1}), ({31, 1, 1})}
                Dim insert As New OdbcCommand("INSERT INTO IncidentReport (ReportDate, HodApproved, Completed) VALUES (?, ?, ?)", conn)
                insert.Parameters.Add("date", OdbcType.Date).Value = Date.Today.AddDays(-report(0))
                insert.Parameters.AddWithValue("hod", report(1))
                insert.Parameters.AddWithValue("completed", report(2))
                insert.ExecuteNonQuery()
            Next
        End Using
        ' Formats a date d days back as the axis labels show it.
        Dim day = Function(d As Integer) Date.Today.AddDays(-d).ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)
        Using client As New HttpClient(New HttpClientHandler With {.AllowAutoRedirect = False})
            Dim answer = LoadIncident(client, "TODAY")
            ' Without a session, the page method is redirected to sign-in as well.
            Assert.Equal(HttpStatusCode.Found, answer.StatusCode)
            Assert.Equal("/Login.aspx", Path(answer))
            client.GetAsync(Site & "/Login.aspx?user=tester").Wait()
            AssertGraph(Graph(LoadIncident(client, "TODAY")), "Today(" & day(0) & ")", "2", "1", "1")
            AssertGraph(Graph(LoadIncident(client, "WEEKLY")), day(7) & " - " & day(0), "3", "2", "1")
            AssertGraph(Graph(LoadIncident(client, "MONTHLY")), day(30) & " - " & day(0), "4", "2", "2")
            ' An unrecognised type yields an empty d string rather than a graph.
            Assert.Equal("", Graph(LoadIncident(client, "YEARLY")))
        End Using
    End Sub
End Class
