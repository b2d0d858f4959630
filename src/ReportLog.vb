Imports System.Data.Odbc
Public Class ReportLog
    Private objDB As New POSMySQL.POSControl.CDBUtil
    Private getReport As New POSMySQL.POSControl.GenReports
    Private DateTimeUtil As New POSMySQL.GlobalFunctions.MyDateTime
    Private FormatDocNumber As New POSMySQL.GlobalFunctions.FormatText
    ''' <summary>
    ''' Builds one SQL query from whichever filters are non-empty and returns the matching transfer
    ''' log rows, each joined with the sending and receiving shop names and the data type details.
    ''' </summary>
    Public Function TransferDataLogDetail(ByVal FromShopID As String, _
                                    ByVal ToShopID As String, _
                                    ByVal StartDate As String, _
                                    ByVal EndDate As String, _
                                    ByVal DataType As Integer, _
                                    ByVal FileName As String, _
                                    ByVal GroupType As Integer, ByVal objCnn As Odbc.OdbcConnection) As DataTable
        Dim strFilter As String = ""
        Dim strSQL As String = ""
        ' FromShopID and ToShopID go inside IN (...) unchanged, so each can hold a comma-separated
        ' list such as 3,7.
        If FromShopID <> "" Then strFilter += " AND a.FromShopID IN (" & FromShopID & ")"
        If ToShopID <> "" Then strFilter += " AND a.DestinationShopID IN (" & ToShopID & ")"
        ' The dates are inserted verbatim, so the caller must pass ready SQL literals. The range
        ' is applied only when both are given and excludes EndDate itself.
        If StartDate <> "" And EndDate <> "" Then strFilter += " AND (a.LogDateTime >= " & StartDate & " AND a.LogDateTime < " & EndDate & ")"
        If FileName <> "" Then strFilter += " AND a.FileName='" & FileName.Replace("\", "\\").Replace("'", "''") & "'"
        ' Zero or negative DataType or GroupType means no filter on that column.
        If DataType > 0 Then strFilter += " AND a.DataType=" & DataType.ToString
        If GroupType > 0 Then strFilter += " AND a.GroupType=" & GroupType.ToString

        ' The where 0=0 lets every filter begin with AND. The x join adds the ImportDateTime of a
        ' GroupType 2 row with the same file and sender.
        strSQL = "select a.*,t.*,b.ProductLevelCode AS FromShopCode,b.ProductLevelName AS FromShopName,c.ProductLevelCode AS ToShopCode,c.ProductLevelName AS ToShopName,t.*,x.LogDateTime AS ImportDateTime from TransferDataLog a left outer join ProductLevel b ON a.FromShopID=b.ProductLevelID left outer join ProductLevel c ON a.DestinationShopID=c.ProductLevelID left outer join TransferDataType t ON a.DataType=t.DataTypeID left outer join TransferDataLog x ON a.FileName=x.FileName AND a.FromShopID=x.FromShopID AND x.GroupType=2 where 0=0 " & strFilter

        Return objDB.List(strSQL, objCnn)
    End Function
End Class
