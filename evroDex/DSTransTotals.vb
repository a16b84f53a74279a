''' <summary>
''' The pay-period totals of each profile.
''' </summary>
Partial Public Class DSTransTotals
    Inherits DataSet

    Public Sub New()
        DataSetName = "DSTransTotals"
        ' The table is registered under the name "tblTotals", and the tblTotals property finds it
        ' by that name, so the two strings must stay the same or the cast returns nothing.
        Tables.Add(New tblTotalsDataTable())
    End Sub

    Public ReadOnly Property tblTotals() As tblTotalsDataTable
        Get
            Return CType(Tables("tblTotals"), tblTotalsDataTable)
        End Get
    End Property

    Public Class tblTotalsDataTable
        Inherits DataTable

        Public Sub New()
            MyBase.New("tblTotals")
        End Sub
    End Class

End Class

Namespace DSTransTotalsTableAdapters

    Public Class tblTotalsTableAdapter
        Inherits tpTableAdapter

        Public Sub New()
            MyBase.New("TPDataConnectionString")
        End Sub

        ''' <summary>
        ''' Passes ptrProfile as the single "?" parameter, so only the rows of that one profile are
        ''' loaded into the given table.
        ''' </summary>
        Public Function FillByProfileIdx(ByVal dataTable As DSTransTotals.tblTotalsDataTable, ByVal ptrProfile As Double) As Integer
            Return FillBy(dataTable, "SELECT * FROM tblTotals WHERE ptrProfile = ?", ptrProfile)
        End Function

        ''' <summary>
        ''' Writes the table's pending changes back to tblTotals through UpdateTable and returns its
        ''' result.
        ''' </summary>
        Public Function Update(ByVal dataTable As DataTable) As Integer
            Return UpdateTable(dataTable, "tblTotals")
        End Function

    End Class

End Namespace
