' Checks what the dbUtility conversions return for Nothing, DBNull, wrong-typed and ordinary
' values, one conversion per test and with no database involved. Each test calls the shared
' conversion directly and compares its result.
Imports Database

''' <summary>
''' The data layer's own conversions (dbUtility), which every DAO read passes each column through.
''' </summary>
Public Class DataLayerTests

    <Fact>
    Public Sub NullToZero_GivesZeroForNullDBNullAndNonNumeric()
        Assert.Equal(0.0, dbUtility.NullToZero(Nothing))
        Assert.Equal(0.0, dbUtility.NullToZero(DBNull.Value))
        ' A string that is not a number gives zero rather than throwing.
        Assert.Equal(0.0, dbUtility.NullToZero("abc"))
        Assert.Equal(3.5, dbUtility.NullToZero(3.5))
    End Sub

    <Fact>
    Public Sub NullToString_GivesEmptyForNullAndDBNull()
        Assert.Equal("", dbUtility.NullToString(Nothing))
        Assert.Equal("", dbUtility.NullToString(DBNull.Value))
        ' A value that is not text comes back as its text form.
        Assert.Equal("5", dbUtility.NullToString(5))
    End Sub

    <Fact>
    Public Sub NullToDate_GivesThe1918SentinelForDBNullAndNonDates()
        ' DBNull and unparsable text both map to this one fixed date, so callers can test for it.
        Dim sentinel As New DateTime(1918, 1, 1)
        Assert.Equal(sentinel, dbUtility.NullToDate(DBNull.Value))
        Assert.Equal(sentinel, dbUtility.NullToDate("no date"))
        Assert.Equal(New DateTime(2007, 1, 31), dbUtility.NullToDate(New DateTime(2007, 1, 31)))
    End Sub

    <Fact>
    Public Sub NullToBool_GivesFalseForDBNullAndReadsStoredNumbers()
        Assert.False(dbUtility.NullToBool(DBNull.Value))
        ' The values are Longs, the form a stored number takes; 1 reads as True and 0 as False.
        Assert.True(dbUtility.NullToBool(1L))
        Assert.False(dbUtility.NullToBool(0L))
    End Sub

    <Fact>
    Public Sub NullToGuid_GivesEmptyForNullAndDBNull()
        Assert.Equal(Guid.Empty, dbUtility.NullToGuid(Nothing))
        Assert.Equal(Guid.Empty, dbUtility.NullToGuid(DBNull.Value))
    End Sub

End Class
