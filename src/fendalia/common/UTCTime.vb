Namespace fendalia.common
Public Class UTCTime
    ''' <summary>
    ''' Reference Point: Unix birth
    ''' </summary>
    Private Shared ReadOnly UnixBirth As DateTime = New DateTime(1970, 1, 1, 0, 0, 0, 0)

    ''' <summary>
    ''' Convert UTC Time DateTime to Unix Timestamp
    ''' </summary>
    Public Shared Function GetCurrentUnixTimestampSeconds() As Long
        ' Date truncates the time to UTC midnight. The result counts seconds to the start of the
        ' current UTC day, always a multiple of 86400.
        Dim UnixTimeStamp As TimeSpan = (DateTime.UtcNow.Date - UnixBirth)
        Return CLng(UnixTimeStamp.TotalSeconds)
    End Function

    Public Shared Function GetStartUnixTimestampDays(ByVal StartUnixTimestampDays As Long) As Long
        Dim StartUnixTimestampDaysDate As DateTime = UnixBirth.AddDays(StartUnixTimestampDays)
        Dim UnixTimeStamp As TimeSpan = Date.UtcNow - StartUnixTimestampDaysDate
        ' Days drops the fraction: 10.5 days after the start date gives 10. A start date in the
        ' future gives zero or a negative count.
        Return CLng(UnixTimeStamp.Days)

    End Function

End Class
End Namespace
