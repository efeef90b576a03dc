Imports System.Data.Odbc

Public Class IncidentReportBLL
    ''' <summary>
    ''' Returns one row of three counts for the chosen period, or Nothing for any other type before
    ''' a connection is opened.
    ''' </summary>
    Public Function GraphIncidentSummary(ByVal type As String) As DataTable
        Dim days As Integer
        Select Case type
            Case "TODAY" : days = 0
            Case "WEEKLY" : days = 7
            Case "MONTHLY" : days = 30
            Case Else : Return Nothing
        End Select
        Dim table As New DataTable
        Using conn As New OdbcConnection(Configuration.ConfigurationManager.ConnectionStrings("QA").ConnectionString)
            ' BETWEEN includes both ends, so WEEKLY spans eight calendar days (today minus 7
            ' through today); COALESCE turns the NULL that SUM gives on an empty window into 0.
            Dim cmd As New OdbcCommand("SELECT COUNT(*) AS Total, COALESCE(SUM(HodApproved), 0) AS HodApproved, COALESCE(SUM(Completed), 0) AS Completed FROM IncidentReport WHERE ReportDate BETWEEN ? AND ?", conn)
            ' ODBC binds by position to the ? marks, so the from value must be added before the to
            ' value.
            cmd.Parameters.Add("from", OdbcType.Date).Value = DateTime.Today.AddDays(-days)
            cmd.Parameters.Add("to", OdbcType.Date).Value = DateTime.Today
            Call New OdbcDataAdapter(cmd).Fill(table)
        End Using
        Return table
    End Function
End Class
