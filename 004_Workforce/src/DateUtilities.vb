''' <summary>
''' Helpers for random integers and calendar arithmetic.
''' </summary>
Module DateUtilities

#Region "Get Random Number"

    Friend Function RandomInt(ByVal pmin As Integer, ByVal pmax As Integer) _
        As Integer
        Dim lngRandom As Integer
        ' The generator is reseeded from the system timer on every call.
        Randomize()

        ' Generate random value between pmin and pmax.
        lngRandom = CType(((pmax - pmin) * Rnd()) + pmin, Integer)

        Return lngRandom

    End Function

#End Region

    'This procedure returns the difference between two dates in years
    Public Function GetAgeInYears(ByVal in_date_1 As Date, ByVal in_date_2 As Date) As Integer
        Try
            Dim DifYears As Integer

            Dim pYear1 As Integer
            Dim pMonth1 As Integer
            Dim pDay1 As Integer
            Dim pYear2 As Integer
            Dim pMonth2 As Integer
            Dim pDay2 As Integer

            ' Only the date parts are compared, and the time of day is ignored.
            pYear1 = Year(in_date_1)
            pMonth1 = Month(in_date_1)
            pDay1 = DateAndTime.Day(in_date_1)
            pYear2 = Year(in_date_2)
            pMonth2 = Month(in_date_2)
            pDay2 = DateAndTime.Day(in_date_2)

            ' Test to see if the two days are valid.
            If pYear1 <= pYear2 Then
                DifYears = pYear2 - pYear1
            Else
                ' date_1 in a later year gives -1. A later date_1 within the same year also ends
                ' at -1 through the subtraction below.
                Return -1
            End If

            'Now, the number of years is Dif_Years.
            'Check to see if the first date comes before the second date
            ' within that year.
            If pMonth1 <= pMonth2 Then
                ' Now, if the months are equal, check days.
                If (pMonth1 = pMonth2) And (pDay1 > pDay2) Then
                    ' The second day hasn't been reached yet this year.
                    'Subtract 1 since a whole year hasn't gone by between the
                    ' two dates.
                    DifYears -= 1
                Else
                    DifYears = DifYears
                End If
            Else
                ' The months reveal that 1 year hasn't passed between the
                ' two dates if you only look at the months.  Since this is
                ' the case, subtract 1 from the number of years.
                DifYears -= 1
            End If

            ' For example, 2000-03-15 to 2010-03-14 gives 9, and to 2010-03-15 gives 10. A 29
            ' February start counts as not yet reached on 28 February.
            Return DifYears

        Catch ex As Exception
        End Try
    End Function


    'This function returns the max # days of the relative month
    Public Function GetDaysInMonth(ByVal in_month As Integer, ByVal in_year As Integer) As Integer
        ' Months outside 1 to 12 fall through every case and return 0. The year matters only for
        ' February.
        Select Case in_month
            Case 1, 3, 5, 7, 8, 10, 12
                Return 31
            Case 2
                Select Case IsLeapYear(in_year)
                    Case 1
                        Return 29
                    Case 0
                        Return 28
                End Select
            Case 4, 6, 9, 11
                Return 30
        End Select
    End Function


    'This function determines if inputed year is a leap year or not
    'returns 1 if it is, 0 otherwise
    Private Function IsLeapYear(ByVal in_year As Integer) As Integer
        Dim divBy4 As Integer
        Dim divBy100 As Integer
        Dim divBy400 As Integer


        ' Gregorian rules: 2024 and 2000 give 1, and 1900 gives 0. The result is an Integer so
        ' GetDaysInMonth can match Case 1 and Case 0.
        divBy4 = in_year Mod 4
        If divBy4 = 0 Then

            divBy100 = in_year Mod 100
            If divBy100 = 0 Then
                divBy400 = in_year Mod 400
                If divBy400 = 0 Then
                    Return 1
                Else
                    Return 0
                End If
            Else
                Return 1
            End If
        Else
            Return 0
        End If

    End Function
End Module
