Public Class clsGeneralMethods
    ''' <summary>
    ''' Rounds the minute to the nearest multiple of IntervalMinutes, halfway rounding up: with 15,
    ''' 10:37 gives 10:30 and 10:53 gives 11:00.
    ''' </summary>
    Public Shared Function TimeRoundNearest(ByVal dtDateTime As DateTime, ByVal IntervalMinutes As Double) As DateTime

        Dim RemainingMinutes As Integer
        Dim MinuteValue As Integer
        Dim Remainder As Double
        Dim MinsToRemove As Integer

        ' Transfer passed value
        TimeRoundNearest = dtDateTime

        Try
            ' How many minutes from last hour
            MinuteValue = dtDateTime.Minute

            ' Minutes to round to - avoid divide by zero
            If IntervalMinutes = 0 Then Exit Function

            ' Any minutes left over?
            Remainder = System.Math.Abs(MinuteValue) / IntervalMinutes
            RemainingMinutes = Int(Remainder)

            ' Round up if value is higher than half way
            If Remainder - RemainingMinutes < 0.5 Then
                MinsToRemove = RemainingMinutes * IntervalMinutes
            Else
                MinsToRemove = (RemainingMinutes + 1) * IntervalMinutes
            End If

            ' Cope with negative times
            If MinuteValue < 0 Then
                MinsToRemove = MinsToRemove * -1
            End If

            ' Get the absolute minutes and calculate from results
            RemainingMinutes = MinsToRemove - MinuteValue

            ' Round to nearest minute
            TimeRoundNearest = TimeRoundNearest.AddMinutes(RemainingMinutes)

        Catch ex As Exception

        End Try

        ' Clears seconds and milliseconds; the result has Kind Unspecified.
        Return New DateTime(TimeRoundNearest.Year, TimeRoundNearest.Month, TimeRoundNearest.Day, TimeRoundNearest.Hour, TimeRoundNearest.Minute, 0)

    End Function

    ''' <summary>
    ''' Always rounds up to the next quarter hour, keeping seconds: 10:07 gives 10:15, 10:50 gives
    ''' 11:00, 10:30 stays.
    ''' </summary>
    Public Shared Function RoundToQuarterHour(ByVal inDateTime As Date) As DateTime
        Dim minutescount As Double
        Dim remainder As Double

        minutescount = inDateTime.Minute

        While (minutescount + remainder) Mod 15 <> 0
            remainder = remainder + 1
        End While

        inDateTime = inDateTime.AddMinutes(remainder)
        Return inDateTime

    End Function

End Class
