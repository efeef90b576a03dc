#Region " Imports "
Imports System.Data.Odbc
Imports System.Text
Imports Cylaza.Mediware.CAS.Domain

#End Region


Partial Class Quality_QADashBoard
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Per-instance helper used only by Page_Load; the shared LoadIncident cannot reach it and
    ''' creates its own.
    ''' </summary>
    Dim _genFun As New GenFunction
    ''' <summary>
    ''' A shared page method that client script can call; EnableSession makes session state
    ''' available to the session check inside it.
    ''' </summary>
    <System.Web.Services.WebMethod(EnableSession:=True)> _
    Public Shared Function LoadIncident(ByVal paramData As Dictionary(Of String, String)) As String
        ' A new GenFunction is created here because a Shared method has no page instance and so
        ' cannot use _genFun.
        Call New GenFunction().CheckSession()
        Dim chartDataTable As New DataTable
        Dim strbuill As New StringBuilder()
        Dim bll As New IncidentReportBLL
        ' The dictionary must contain a "type" key, or the indexer throws before any query runs;
        ' the same value also chooses the axis caption below.
        chartDataTable = bll.GraphIncidentSummary(paramData("type"))
        ' When the table is Nothing or has no rows, nothing is appended and the method returns an
        ' empty string.
        If Not IsNothing(chartDataTable) AndAlso chartDataTable.Rows.Count > 0 Then
            If paramData("type") = "TODAY" Then
                strbuill.Append("<graph xAxisName='Today(" & (DateTime.Today.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)) & ")" & "' yAxisName='Count'>")
            ElseIf paramData("type") = "WEEKLY" Then
                ' The x-axis caption spans from seven days before today to today, with both dates
                ' formatted as day/month/year in the invariant culture.
                strbuill.Append("<graph xAxisName='" & DateTime.Today.AddDays(-7).ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " - " & DateTime.Today.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "' yAxisName='Count'>")
            ElseIf paramData("type") = "MONTHLY" Then
                strbuill.Append("<graph xAxisName='" & DateTime.Today.AddDays(-30).ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " - " & DateTime.Today.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "' yAxisName='Count'>")
            End If
            ' Only the first result row is read; its Total, HodApproved and Completed columns
            ' become the three bars, in that order.
            strbuill.Append("<set color='63BF71' name='Total Reported' " & " value='" & chartDataTable.Rows(0)("Total") & "' toolText='' showName='0' />")
            strbuill.Append("<set color='008ee4' name='Hod Approved' " & " value='" & chartDataTable.Rows(0)("HodApproved") & "' toolText='' showName='0' />")
            strbuill.Append("<set color='C16C10' name='Completed' " & " value='" & chartDataTable.Rows(0)("Completed") & "' toolText='' showName='0' />")
            strbuill.Append("</graph>")
        End If
        Return strbuill.ToString
    End Function
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Runs the session check on every load of the page, for both first requests and postbacks.
        _genFun.CheckSession()
    End Sub

End Class
