' Stand-in for the shop system's POSMySQL library.
Namespace POSControl
    Public Class CDBUtil
        Public Function List(ByVal strSQL As String, ByVal objCnn As Odbc.OdbcConnection) As DataTable
            List = New DataTable
            Call New Odbc.OdbcDataAdapter(strSQL, objCnn).Fill(List)
        End Function
    End Class
    Public Class GenReports
    End Class
End Namespace
Namespace GlobalFunctions
    Public Class MyDateTime
    End Class
    Public Class FormatText
    End Class
End Namespace
