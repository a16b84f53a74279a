''' <summary>
''' tpData.mdb as the time calculation and the clock server read and write it.
''' </summary>
Partial Public Class dsTransCalc
    Inherits DataSet

    Public Sub New()
        DataSetName = "dsTransCalc"
        ' Each table is registered under its own name, and the properties below look the tables up
        ' by those same strings.
        Tables.Add(New tblSystemDataTable())
        Tables.Add(New tblTransactionsDataTable())
        Tables.Add(New tblShiftDataTable())
    End Sub

    Public ReadOnly Property tblSystem() As tblSystemDataTable
        Get
            Return CType(Tables("tblSystem"), tblSystemDataTable)
        End Get
    End Property

    Public ReadOnly Property tblTransactions() As tblTransactionsDataTable
        Get
            Return CType(Tables("tblTransactions"), tblTransactionsDataTable)
        End Get
    End Property

    Public ReadOnly Property tblShift() As tblShiftDataTable
        Get
            Return CType(Tables("tblShift"), tblShiftDataTable)
        End Get
    End Property

    Public Class tblSystemDataTable
        Inherits DataTable

        Public Sub New()
            MyBase.New("tblSystem")
        End Sub
    End Class

    ''' <summary>
    ''' New punches are built in this table before any query fills it, so it declares its columns.
    ''' </summary>
    Public Class tblTransactionsDataTable
        Inherits DataTable

        Public Sub New()
            MyBase.New("tblTransactions")
            ' Keys and pointers such as idxTransaction and ptrProfile are Double, the same type
            ' the adapters take for profile and index values.
            AddColumns(GetType(Double), "idxTransaction", "inptrPrevTrans", "ptrProfile", "ptrAccessUser", "ptrLocation", "ptrShift", "ptrCompany", "ptrDepartment", "DollarAmount")
            AddColumns(GetType(Integer), "Status", "TransType", "TimeAmount", "TransTotal", "DailyTotal", "WeekTotal", "RunningTotal", "AutoLunchValue", "OutTransTotal", "OnTimeStatus", "OnTimeAmount", "RegularTime", "RegularTotal", "OT1", "OT2", "OT3", "OT1Total", "OT2Total", "OT3Total", "PR4", "PR5", "PR6")
            AddColumns(GetType(Date), "TransDate", "CalcAsTransDate", "ModifiedDate")
            AddColumns(GetType(String), "Note", "StationName")
            AddColumns(GetType(Boolean), "Inserted", "Snapped", "LeaveUnSnapped", "Ignore")
            ' Setting the key also makes idxTransaction refuse DBNull. A new row needs its index
            ' set before it is added, and a second row with the same index throws a
            ' ConstraintException. Rows.Find can then look up a punch by its index.
            PrimaryKey = New DataColumn() {Columns("idxTransaction")}
        End Sub

        Private Sub AddColumns(ByVal dataType As Type, ByVal ParamArray names() As String)
            ' Each name becomes one column of the given type. A name already in the table makes
            ' Columns.Add throw a DuplicateNameException.
            For Each name As String In names
                Columns.Add(name, dataType)
            Next
        End Sub
    End Class

    Public Class tblShiftDataTable
        Inherits DataTable

        Public Sub New()
            MyBase.New("tblShift")
        End Sub
    End Class

End Class

Namespace dsTransCalcTableAdapters

    Public Class tblSystemTableAdapter
        Inherits tpTableAdapter

        Public Sub New()
            MyBase.New("TPDataConnectionString")
        End Sub

        Public Function Fill(ByVal dataTable As dsTransCalc.tblSystemDataTable) As Integer
            ' The rows are sorted by idxSystem, so the system row with the lowest index comes
            ' first.
            Return FillBy(dataTable, "SELECT * FROM tblSystem ORDER BY idxSystem")
        End Function

        Public Function Update(ByVal dataTable As DataTable) As Integer
            ' Writes the pending changes of the given table back to tblSystem.
            Return UpdateTable(dataTable, "tblSystem")
        End Function

    End Class

    Public Class tblAccessUsersTableAdapter
        Inherits tpTableAdapter

        Public Sub New()
            MyBase.New("TPDataConnectionString")
        End Sub

        ''' <summary>
        ''' The Administrator's password, or Nothing where there is none.
        ''' </summary>
        Public Function GetAdminPassword() As String
            Return CStr(ScalarQuery("SELECT Password FROM tblAccessUsers WHERE UserName = ?", "Administrator"))
        End Function

        Public Function GetDataByUserName(ByVal UserName As String) As DataTable
            Dim dataTable As New DataTable("tblAccessUsers")
            ' Returns a new untyped table, which is empty when no user has that name.
            FillBy(dataTable, "SELECT * FROM tblAccessUsers WHERE UserName = ?", UserName)
            Return dataTable
        End Function

    End Class

    Public Class tblTransactionsTableAdapter
        Inherits tpTableAdapter

        Public Sub New()
            MyBase.New("TPDataConnectionString")
        End Sub

        ''' <summary>
        ''' A profile's punches between two dates, the newest first.
        ''' </summary>
        Public Function GetDataByProfileIdxDateRange(ByVal ptrProfile As Double, ByVal BeginDate As Date, ByVal EndDate As Date) As dsTransCalc.tblTransactionsDataTable
            Dim dataTable As New dsTransCalc.tblTransactionsDataTable()
            ' BETWEEN includes both ends. If CalcAsTransDate holds a time of day, an EndDate at
            ' midnight leaves out any punch later on that same day.
            FillBy(dataTable, "SELECT * FROM tblTransactions WHERE ptrProfile = ? AND CalcAsTransDate BETWEEN ? AND ? ORDER BY CalcAsTransDate DESC", ptrProfile, BeginDate, EndDate)
            Return dataTable
        End Function

        Public Function Update(ByVal dataTable As DataTable) As Integer
            ' Writes the pending changes of the given table back to tblTransactions. Rows from the
            ' typed table must carry an idxTransaction, since its key column refuses empty values.
            Return UpdateTable(dataTable, "tblTransactions")
        End Function

        ''' <summary>
        ''' All of a profile's punches, in time order.
        ''' </summary>
        Public Function FillByProfileIdx(ByVal dataTable As dsTransCalc.tblTransactionsDataTable, ByVal ptrProfile As Double) As Integer
            ' idxTransaction breaks ties, so two punches with the same CalcAsTransDate come back
            ' in index order. Example: indexes 12 and 9 at 08:00 come back as 9, then 12.
            Return FillBy(dataTable, "SELECT * FROM tblTransactions WHERE ptrProfile = ? ORDER BY CalcAsTransDate, idxTransaction", ptrProfile)
        End Function

        ''' <summary>
        ''' Removes the entries of one type that the calculation inserted for a profile.
        ''' </summary>
        Public Function DeleteInsertedByProfileIdx(ByVal ptrProfile As Double, ByVal TransType As Integer) As Integer
            ' Only rows with Inserted true and the given TransType are deleted. Rows with Inserted
            ' false, or of another TransType, stay for that profile.
            Return NonQuery("DELETE FROM tblTransactions WHERE ptrProfile = ? AND Inserted = ? AND TransType = ?", ptrProfile, True, TransType)
        End Function

    End Class

    Public Class tblProfileTableAdapter
        Inherits tpTableAdapter

        Public Sub New()
            MyBase.New("TPDataConnectionString")
        End Sub

        Public Function GetDataByUserID(ByVal UserID As Integer) As DataTable
            Dim dataTable As New DataTable("tblProfile")
            ' When no profile has that UserID, the result is an empty table.
            FillBy(dataTable, "SELECT * FROM tblProfile WHERE UserID = ?", UserID)
            Return dataTable
        End Function

        Public Function GetIdxByUserID(ByVal UserID As Integer) As Object
            ' The value comes back as an unconverted Object, so the caller must detect a UserID
            ' with no profile.
            Return ScalarQuery("SELECT idxProfile FROM tblProfile WHERE UserID = ?", UserID)
        End Function

        ''' <summary>
        ''' The profile joined with its shift and its company: what the time calculation reads.
        ''' </summary>
        Public Function GetCalcRowByIdx(ByVal idxProfile As Double) As DataRow
            Dim dataTable As New DataTable("tblProfile")
            ' SELECT * across the three joined tables brings the shift and company fields into the
            ' same row as the profile fields.
            FillBy(dataTable, "SELECT * FROM tblProfile INNER JOIN tblShift ON tblShift.idxShift = tblProfile.ptrShift INNER JOIN tblCompany ON tblCompany.idxCompany = tblProfile.ptrCompany WHERE tblProfile.idxProfile = ?", idxProfile)
            ' Both joins are inner, so a profile whose ptrShift or ptrCompany matches no row drops
            ' out. Rows(0) on the empty table then throws an IndexOutOfRangeException.
            Return dataTable.Rows(0)
        End Function

        Public Function SetExceptionByIdx(ByVal Exception As Boolean, ByVal idxProfile As Double) As Integer
            ' The flag is bound to the first ? and the index to the second, matching their order
            ' in the text.
            Return NonQuery("UPDATE tblProfile SET Exception = ? WHERE idxProfile = ?", Exception, idxProfile)
        End Function

        Public Function SetiButtonByIdx(ByVal iButtonCS As String, ByVal iButton As String, ByVal iButtonFamily As String, ByVal iButtonColor As String, ByVal idxProfile As Double) As Integer
            ' The four iButton values fill the SET marks in order, and idxProfile comes last for
            ' the WHERE.
            Return NonQuery("UPDATE tblProfile SET iButtonCS = ?, iButton = ?, iButtonFamily = ?, iButtonColor = ? WHERE idxProfile = ?", iButtonCS, iButton, iButtonFamily, iButtonColor, idxProfile)
        End Function

    End Class

    Public Class tblCompanyTableAdapter
        Inherits tpTableAdapter

        Public Sub New()
            MyBase.New("TPDataConnectionString")
        End Sub

        Public Function GetRoundingType(ByVal idxCompany As Double) As Object
            ' The value comes back as an unconverted Object, so the caller must handle an unknown
            ' idxCompany.
            Return ScalarQuery("SELECT RoundingType FROM tblCompany WHERE idxCompany = ?", idxCompany)
        End Function

        Public Function GetRoundingMinutes(ByVal idxCompany As Double) As Object
            ' Uses a separate query from GetRoundingType, so reading both values costs two round
            ' trips.
            Return ScalarQuery("SELECT RoundingMinutes FROM tblCompany WHERE idxCompany = ?", idxCompany)
        End Function

    End Class

    Public Class tblShiftTableAdapter
        Inherits tpTableAdapter

        Public Sub New()
            MyBase.New("TPDataConnectionString")
        End Sub

        Public Function FillByIdxShift(ByVal dataTable As dsTransCalc.tblShiftDataTable, ByVal idxShift As Double) As Integer
            ' Adds rows to the caller's table. An unknown idxShift adds none.
            Return FillBy(dataTable, "SELECT * FROM tblShift WHERE idxShift = ?", idxShift)
        End Function

        Public Function GetDataByIdx(ByVal idxShift As Double) As dsTransCalc.tblShiftDataTable
            Dim dataTable As New dsTransCalc.tblShiftDataTable()
            ' Builds a new table on each call and reuses the same query as FillByIdxShift.
            FillByIdxShift(dataTable, idxShift)
            Return dataTable
        End Function

    End Class

    Public Class tblHolidaysTableAdapter
        Inherits tpTableAdapter

        Public Sub New()
            MyBase.New("TPDataConnectionString")
        End Sub

        Public Function GetDataByIdx(ByVal idxHoliday As Double) As DataTable
            Dim dataTable As New DataTable("tblHolidays")
            ' An unknown idxHoliday gives an empty table, not Nothing.
            FillBy(dataTable, "SELECT * FROM tblHolidays WHERE idxHoliday = ?", idxHoliday)
            Return dataTable
        End Function

    End Class

End Namespace
