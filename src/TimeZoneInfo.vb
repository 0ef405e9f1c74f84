''' <summary>
''' A time zone of the system the program runs on, as the code panels and ModuleMC use it. Id is what
''' LockInf's [Time Zone] holds.
''' </summary>
Public Class TimeZoneInfo
    Private ReadOnly _zone As System.TimeZoneInfo

    Private Sub New(ByVal zone As System.TimeZoneInfo)
        _zone = zone
    End Sub

    Public Shared Function GetTimeZones() As TimeZoneInfo()
        Return System.TimeZoneInfo.GetSystemTimeZones().Select(Function(zone) New TimeZoneInfo(zone)).ToArray()
    End Function

    Public ReadOnly Property Id() As String
        Get
            Return _zone.Id
        End Get
    End Property

    ''' <summary>
    ''' The time now on the clocks of this zone.
    ''' </summary>
    Public ReadOnly Property CurrentTime() As Date
        Get
            Return System.TimeZoneInfo.ConvertTimeFromUtc(Date.UtcNow, _zone)
        End Get
    End Property

    ''' <summary>
    ''' True when the given time on the clocks of this zone falls in daylight saving time.
    ''' </summary>
    Public Function IsDaylightSavingTime(ByVal time As Date) As Boolean
        Return _zone.IsDaylightSavingTime(Date.SpecifyKind(time, DateTimeKind.Unspecified))
    End Function

    ''' <summary>
    ''' The year's daylight saving time, found hour by hour: Start is its first hour and End the first
    ''' hour after it. In a zone that keeps none, Start equals End.
    ''' </summary>
    Public Function GetDaylightChanges(ByVal year As Integer) As System.Globalization.DaylightTime
        Dim hour As New Date(year, 1, 1)
        Dim start As Date = hour, [end] As Date = hour
        Dim inDaylight As Boolean = IsDaylightSavingTime(hour)
        Do While hour.Year = year
            hour = hour.AddHours(1)
            If IsDaylightSavingTime(hour) <> inDaylight Then
                inDaylight = Not inDaylight
                If inDaylight Then start = hour Else [end] = hour
            End If
        Loop
        Return New System.Globalization.DaylightTime(start, [end], _zone.GetUtcOffset(start) - _zone.BaseUtcOffset)
    End Function
End Class
