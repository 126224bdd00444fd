' Stand-in for the help desk web service's client proxies: it does the service's work itself on
' the DataSet XML file that the environment variable HELPDESK_DATA names, read on each call.

Namespace MelleLio.WsHelpDesk.Proxy
    Public Class AuthenticationClient
        Public Function getThemeDetails() As DataSet
            Return HelpDeskData.Rows("Theme", Nothing)
        End Function
    End Class

    Public Class RequestClient
        ' Header id "0" asks for the headings; any other id for the sub-texts of the heading given.
        Public Function GetloginHeaderText1(ByVal headerId As String, ByVal headerText As String) As DataSet
            If headerId = "0" Then Return HelpDeskData.Rows("LoginHeader", Nothing)
            Return HelpDeskData.Rows("LoginSubtext", headerText)
        End Function
    End Class

    Friend Module HelpDeskData
        ' A DataSet whose first table holds the rows of the file's table, those whose HeaderText
        ' is the one given when one is; empty when the file holds no such table.
        Function Rows(ByVal tableName As String, ByVal headerText As String) As DataSet
            Dim data As New DataSet()
            data.ReadXml(Environment.GetEnvironmentVariable("HELPDESK_DATA"))
            Dim source As DataTable = If(data.Tables(tableName), New DataTable(tableName))
            Dim table As DataTable = source.Clone()
            For Each row As DataRow In source.Rows
                If headerText Is Nothing OrElse String.Equals(row("HeaderText").ToString(), headerText) Then table.ImportRow(row)
            Next
            Dim result As New DataSet()
            result.Tables.Add(table)
            Return result
        End Function
    End Module
End Namespace
