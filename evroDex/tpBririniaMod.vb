Namespace Global

    ''' <summary>
    ''' The automatic-lunch settings the time calculation reads, from the system row of tpData.mdb.
    ''' It sits outside the evroDex namespace so that an unqualified TPStatus still means
    ''' tpVetroMod's; both have the same values.
    ''' </summary>
    Public Module tpBririniaMod

        Public Enum TPStatus
            ClockOut = evroDex.tpVetroMod.TPStatus.ClockOut
            ClockIn = evroDex.tpVetroMod.TPStatus.ClockIn
            PlusTime = evroDex.tpVetroMod.TPStatus.PlusTime
            MinusTime = evroDex.tpVetroMod.TPStatus.MinusTime
        End Enum

        ''' <summary>Minutes a shift must pass before the automatic lunch is taken; 0 or less turns it off.</summary>
        Public TPTimeBeforeAutoLunch As Integer

        ''' <summary>tblSystem.AllowMultipleAutoLunch: one lunch for each full TPTimeBeforeAutoLunch.</summary>
        Public TPAllowMultiAutoLunch As Boolean

    End Module

End Namespace
