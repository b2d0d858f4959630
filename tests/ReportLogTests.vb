Imports Xunit
Public Class ReportLogTests
    ''' <summary>
    ''' The tests query a live local database, so every expected count and value depends on the rows
    ''' already stored there.
    ''' </summary>
    Private objCnn As New Odbc.OdbcConnection("Driver={MariaDB Unicode};Socket=/run/mysqld/mysqld.sock;Database=pos;User=root")
    Public Sub New()
        ' xUnit builds a new instance for each test, so each test opens its own connection here.
        objCnn.Open()
    End Sub

    <Fact>
    Public Sub ListsExportWithShopAndImportTime()
        Dim row = New ReportLog().TransferDataLogDetail("1", "2", "", "", 1, "a.zip", 1, objCnn).Rows.Item(0)
        Assert.Equal(Of Object)("Two", row("ToShopName"))
        Assert.Equal(Of Object)(#3/2/2026#, row("ImportDateTime"))
    End Sub

    ''' <summary>
    ''' Empty strings and zeros mean no filter and give all three rows; dates arrive already quoted,
    ''' and a start date without an end date still gives three.
    ''' </summary>
    <Theory>
    <InlineData("", "", "", "", 0, "", 0, 3)>
    <InlineData("2", "", "", "", 0, "", 0, 1)>
    <InlineData("", "1", "", "", 0, "", 0, 1)>
    <InlineData("", "", "'2026-03-02'", "'2026-04-01'", 0, "", 0, 1)>
    <InlineData("", "", "'2026-03-02'", "", 0, "", 0, 3)>
    <InlineData("", "", "", "", 2, "", 0, 1)>
    <InlineData("", "", "", "", 0, "o'k\x.zip", 0, 1)>
    <InlineData("", "", "", "", 0, "", 2, 1)>
    Public Sub FiltersOnlyBySetArguments(FromShopID As String, ToShopID As String, StartDate As String, EndDate As String, DataType As Integer, FileName As String, GroupType As Integer, Count As Integer)
        ' The file name with a quote and a backslash is expected to match exactly one row.
        Assert.Equal(Count, New ReportLog().TransferDataLogDetail(FromShopID, ToShopID, StartDate, EndDate, DataType, FileName, GroupType, objCnn).Rows.Count)
    End Sub
End Class
