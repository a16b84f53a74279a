''' <summary>
''' The punches of a closed pay period, read from that period's archived tpData.mdb.
''' </summary>
Partial Public Class dsExtract
    Inherits DataSet

    Public Sub New()
        DataSetName = "dsExtract"
        ' The table is created with no columns, so its schema comes from whatever the fill query
        ' returns.
        Tables.Add(New tblTransactionsDataTable())
    End Sub

    Public ReadOnly Property tblTransactions() As tblTransactionsDataTable
        Get
            ' Finds the table by the name given in its constructor, so that name and this string
            ' must stay the same.
            Return CType(Tables("tblTransactions"), tblTransactionsDataTable)
        End Get
    End Property

    Public Class tblTransactionsDataTable
        Inherits DataTable

        Public Sub New()
            MyBase.New("tblTransactions")
        End Sub
    End Class

End Class

Namespace dsExtractTableAdapters

    Public Class tblTransactionsTableAdapter
        Inherits tpTableAdapter

        Public Sub New()
            MyBase.New("TPDataConnectionString")
        End Sub

        Public Function FillByProfileIdxDateRange(ByVal dataTable As dsExtract.tblTransactionsDataTable, ByVal ptrProfile As Double, ByVal BeginDate As Date, ByVal EndDate As Date) As Integer
            ' Adds the matching rows to the caller's table in no fixed order, since there is no
            ' ORDER BY. BETWEEN includes both end dates.
            Return FillBy(dataTable, "SELECT * FROM tblTransactions WHERE ptrProfile = ? AND CalcAsTransDate BETWEEN ? AND ?", ptrProfile, BeginDate, EndDate)
        End Function

    End Class

End Namespace
