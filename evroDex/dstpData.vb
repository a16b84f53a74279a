''' <summary>
''' tpData.mdb as the Data Manager reads it: employee profiles, the system row and the companies.
''' </summary>
Partial Public Class dstpData
    Inherits DataSet

    Public Sub New()
        DataSetName = "dstpData"
        Tables.Add(New tblProfileDataTable())
    End Sub

    Public ReadOnly Property tblProfile() As tblProfileDataTable
        Get
            Return CType(Tables("tblProfile"), tblProfileDataTable)
        End Get
    End Property

    Public Class tblProfileDataTable
        Inherits DataTable

        Public Sub New()
            MyBase.New("tblProfile")
        End Sub
    End Class

End Class

Namespace dstpDataTableAdapters

    Public Class tblProfileTableAdapter
        Inherits tpTableAdapter

        Public Sub New()
            MyBase.New("TPDataConnectionString")
        End Sub

        Public Function Fill(ByVal dataTable As dstpData.tblProfileDataTable) As Integer
            ' Profiles come back sorted by UserID.
            Return FillBy(dataTable, "SELECT * FROM tblProfile ORDER BY UserID")
        End Function

    End Class

    Public Class tblSystemTableAdapter
        Inherits tpTableAdapter

        Public Sub New()
            MyBase.New("TPDataConnectionString")
        End Sub

        Public Function GetAMPM() As Boolean
            ' ORDER BY idxSystem puts the system row with the lowest index first, and CBool turns
            ' its AMPM value into True or False.
            Return CBool(ScalarQuery("SELECT AMPM FROM tblSystem ORDER BY idxSystem"))
        End Function

        Public Function GetDBVersion() As Double
            ' CDbl makes versions compare as numbers. Example: 4.35 is above 4.3 and below 4.4.
            Return CDbl(ScalarQuery("SELECT DBVersion FROM tblSystem ORDER BY idxSystem"))
        End Function

        Public Function SetDBVersion(ByVal DBVersion As Double) As Integer
            ' There is no WHERE clause, so every tblSystem row gets the new version, not only the
            ' first.
            Return NonQuery("UPDATE tblSystem SET DBVersion = ?", DBVersion)
        End Function

    End Class

    Public Class tblCompanyTableAdapter
        Inherits tpTableAdapter

        Public Sub New()
            MyBase.New("TPDataConnectionString")
        End Sub

        ''' <summary>
        ''' The name of the first company, or "" where there is none.
        ''' </summary>
        Public Function GetDefaultCompanyName() As String
            ' ORDER BY idxCompany makes the company with the lowest index the first one.
            Return If(CStr(ScalarQuery("SELECT NameCompany FROM tblCompany ORDER BY idxCompany")), "")
        End Function

    End Class

End Namespace
