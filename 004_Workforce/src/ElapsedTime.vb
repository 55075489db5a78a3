''' <summary>
''' Turns the day difference between two dates into day, hour, minute and days-times-eight counts
''' plus a summary string, which callers read back through the getters and ToString after calling
''' Calculate.
''' </summary>
Friend Class ElapsedTime

#Region " Class Properties "
    Private _hours As Long
    Private _workShifts As Long
    Private _mins As Long
    Private _days As Long
    Private _text As String
#End Region

#Region " Constructors "
    Public Sub New()
    End Sub
#End Region

#Region " Class Methods "
    Public Sub Calculate(ByVal from As DateTime, ByVal [to] As DateTime)
        Try
            ' DateDiff returns the days between the two values as a Long, negative when 'to' is
            ' earlier; the week arguments do not affect a Day interval.
            _days = DateDiff(DateInterval.Day, from, [to], FirstDayOfWeek.Sunday, Microsoft.VisualBasic.FirstWeekOfYear.Jan1)
            ' Hours and minutes come from days only, so they are always multiples of 24 and 1440:
            ' 2 days gives 48 hours, 2880 minutes and 16 from the times-eight step. CInt throws
            ' OverflowException once a product passes Integer.MaxValue, and the catch then stores
            ' the exception message as the text.
            _hours = CInt(_days * 24)
            _mins = CInt(_hours * 60)
            _workShifts = CInt(_days * 8)
            _text = String.Empty
            If (_hours > 23) Then
                If (_days = 1) Then
                    _text = "Day"
                ElseIf (_days = 0) Then
                    _text = String.Empty
                Else
                    _text = (_days & " Day")
                End If
            End If
            If (_hours = 1) Then
                _text &= " Hour"
            Else
                _text &= (_hours & " Hours")
            End If
            If (_mins = 1) Then
                _text &= " Minute"
            Else
                _text &= (_mins & " Minutes")
            End If
        Catch x As Exception
            _text = x.Message.ToString()
        End Try
    End Sub
#End Region

#Region " Class Properties "
    Public Function GetHours() As Long
        Return _hours
    End Function
    Public Function GetWorkShifts() As Long
        Return _workShifts
    End Function
    Public Function GetMinutes() As Long
        Return _mins
    End Function
    Public Function GetDays() As Long
        Return _days
    End Function
    Public Overrides Function ToString() As String
        Return _text
    End Function
#End Region
End Class
