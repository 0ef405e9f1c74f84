Imports calbeRa.ModuleMC

Public Class TimeZoneTests

    ''' <summary>
    ''' ReviseDST on a code of the given type and zone; gives back the start date,
    ''' hours and DST mark that the code is made with.
    ''' </summary>
    Private Function Revise(ByVal zone As String, ByVal codeType As String, ByVal start As Date, ByVal days As Integer, ByVal fromHour As String, ByVal toHour As String) As String
        ' ReviseDST reads CodeN, which is state shared in ModuleMC, so it is set anew before each
        ' call.
        CodeN = New CodeInf With {.TimeZone = zone, .CodeType = codeType, .StartDate = start, .NumberOfDaysOrMonths = days, .ValidTimeFrom = fromHour, .ValidTimeTo = toHour}
        Dim startDate As Date, validFrom As String = "", validTo As String = "", numberOfDays As String = ""
        ' ReviseDST hands back its results through these variables, and the DST mark through
        ' CodeN.
        ReviseDST(startDate, validFrom, validTo, numberOfDays)
        ' The escaped slashes keep the date as 7/5/2027 whatever the culture's date separator is.
        Return Format(startDate, "M\/d\/yyyy") & " " & validFrom & "-" & validTo & " DST " & CodeN.DST
    End Function

    <Fact>
    Public Sub AWindowInsideDaylightSavingTimeMovesBackOneHour()
        ' 5 July 2027 falls in New York's daylight saving time, so 8-16 becomes 7-15 and the mark
        ' stays 0.
        Assert.Equal("7/5/2027 7-15 DST 0", Revise("America/New_York", "2", #7/5/2027#, 3, "8", "16"))
    End Sub

    <Fact>
    Public Sub ADailyWindowThatCrossesTheChangeIsMarkedAndKeepsItsHours()
        ' Ten days from 30 October 2027 run past the November end of daylight saving time. For
        ' both code types the hours stay 8-16 and the mark becomes 1.
        Assert.Equal("10/30/2027 8-16 DST 1", Revise("America/New_York", "2", #10/30/2027#, 10, "8", "16"))
        Assert.Equal("10/30/2027 8-16 DST 1", Revise("America/New_York", "3", #10/30/2027#, 1, "8", "16"))
    End Sub

    <Fact>
    Public Sub AWholeDayWindowIsLeftAlone()
        Assert.Equal("10/30/2027 0-23 DST 0", Revise("America/New_York", "2", #10/30/2027#, 10, "0", "23"))
    End Sub

    <Fact>
    Public Sub AThirtyOneDayGuestStayFromMidnightKeepsItsStartRatherThanTakeAThirtySecondDay()
        ' Moving the from hour 0 back one hour would start the stay at 23:00 on 4 July. Instead
        ' the start date and hour 0 stay, and only the end hour moves from 16 to 15.
        Assert.Equal("7/5/2027 0-15 DST 0", Revise("America/New_York", "0", #7/5/2027#, 31, "0", "16"))
    End Sub

    <Fact>
    Public Sub AZoneWithoutDaylightSavingTimeKeepsTheHours()
        ' Tokyo keeps no daylight saving time, so nothing moves.
        Assert.Equal("7/5/2027 8-16 DST 0", Revise("Asia/Tokyo", "2", #7/5/2027#, 3, "8", "16"))
    End Sub
End Class
