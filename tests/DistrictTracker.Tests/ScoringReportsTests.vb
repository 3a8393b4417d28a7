''' <summary>The scoring reports, from judge cards written with insertclasspoints for two meets.</summary>
Public Class ScoringReportsTests
    ''' <summary>
    ''' Junior-2 is current, Junior-1 came before it. Division A: Valley Junior (riders 1, 2, 9)
    ''' and Oak Junior (rider 8); division B: Blue Ridge Junior (rider 6).
    ''' </summary>
    Public Sub New()
        TestDatabase.Fresh()
        ' Rider 9 Hay is entered in no class of the current meet, so his points come only from the
        ' earlier meet Junior-1.
        TestDatabase.CurrentMeet("Junior", "1 Ash 3 1 1", "2 Birch 3 1 1", "9 Hay 3 1", "6 Fir 5 1 14")
        sqlcallsadmin.AddTeam("Oak Junior", "7", "A", "4")
        ' CurrentMeet only builds teams 3 and 5, so Oak Junior's rider and his class 1 entry are
        ' added here by hand.
        sqlcallsadmin.addarider(New rider With {.FirstName = "F8", .LastName = "Gum", .RiderNumber = "8", .TeamCode = "7", .Grade = "Junior"})
        Dim entry = NewRider("Junior-2", "8", "Gum", "Junior", "7")
        entry.teamname = "Oak Junior"
        entry.teamdivision = "A"
        entry.classes(1) = "X"
        entry.classring(1) = "1"
        schedulesqlcalls.insertmeetrider(entry)
        insertmeetschedule(New schedule With {.DistrictNumber = "4", .MeetNumber = "Junior-1", .MeetDate = "2/14/2027", .TypeofMeet = "Junior"})
        ' The current meet is reloaded so that the entries and schedule added since CurrentMeet
        ' are seen.
        DistrictTracker.loadcurrentmeet()
        ' Judge 0's card only marks a class as scored; judges 1 and 2 give the points.
        Card("Junior-2", 1, 0, 1)
        ' Class 1 totals from judges 1 and 2 are Ash 6+5=11, Gum 5+6=11 and Birch 4+4=8.
        Card("Junior-2", 1, 1, 1, "1:1:6", "8:2:5", "2:3:4")
        Card("Junior-2", 1, 2, 1, "8:1:6", "1:2:5", "2:3:4")
        Card("Junior-2", 14, 0, 2)
        Card("Junior-2", 14, 1, 2, "6:1:6")
        Card("Junior-2", 2, 0, 4)
        Card("Junior-2", 2, 1, 4, "6:1:3")
        ' The earlier meet gives Birch 6, Ash 5 and Hay 9, which the season reports add to the
        ' current totals.
        Card("Junior-1", 1, 1, 1, "2:1:6", "1:2:5", "9:3:9")
    End Sub

    ''' <summary>Writes one judge card: entries are "rider:place:points".</summary>
    Private Sub Card(ByVal meet As String, ByVal classnumber As Integer, ByVal judge As Integer, ByVal division As Integer, ParamArray entries() As String)
        ' Only one cell of this array is filled. The whole array is passed along with the indexes
        ' of that cell.
        Dim cards(20, 3, 4) As scoring
        ' Each array has 46 elements, one per position on the card. Tie, time and penalty slots
        ' are left empty.
        Dim one As New scoring With {.MeetNumber = meet, .RiderNumber = New String(45) {}, .entryplace = New String(45) {}, .entrytied = New String(45) {},
                                     .entrypoints = New String(45) {}, .entrytime = New String(45) {}, .entrypenalty = New String(45) {}, .entrytotaltime = New String(45) {}}
        ' An entry's position in the list is its index on the card, so a fourteenth entry lands at
        ' index 13.
        For k = 0 To entries.Length - 1
            Dim parts = entries(k).Split(":"c)
            one.RiderNumber(k) = parts(0)
            one.entryplace(k) = parts(1)
            one.entrypoints(k) = parts(2)
        Next
        cards(classnumber, judge, division) = one
        schedulesqlcalls.insertclasspoints(cards, classnumber, judge, division, meet)
    End Sub

    Private Function Rows(ByVal page As String) As String()
        Return ReportsTests.Rows(page)
    End Function

    Private Function OpenReports() As Reports
        Dim screen As New Reports
        screen.Show()
        Return screen
    End Function

    <Fact>
    Public Sub EventTeamStandingsRankTeamsByTheirRidersPointsInEachDivision()
        Dim screen = OpenReports()
        ' The answer is queued before the click, which cannot return while its message box is
        ' open.
        Screens.Answer("OK")
        screen.CreateAllEvenTeamStadbtn.PerformClick()
        ' Only the current meet counts: Valley 11+8=19, Oak 11, and Blue Ridge 6+3=9 from classes
        ' 14 and 2.
        Assert.Equal({"A|1|Valley Junior|19", "A|2|Oak Junior|11", "B|1|Blue Ridge Junior|9"}, Rows("forms/Misc/TeamStandings.htm"))
        screen.Close()
    End Sub

    <Fact>
    Public Sub TopTeamStandingsListTeamsAndRidersLargestTotalFirst()
        Dim screen = OpenReports()
        ' Yes includes each team's riders on the page. The No run below leaves them out.
        Screens.Answer("Yes")
        screen.CreateTopTeambtn.PerformClick()
        Dim page = File.ReadAllText("forms/Misc/TopTeamStandings.htm")
        Assert.True(page.IndexOf("Valley Junior") < page.IndexOf("Oak Junior"))
        ' Riders by total as numbers: Ash's 11 before Birch's 8.
        Assert.True(page.IndexOf("1  F1 Ash") > page.IndexOf("Valley Junior"))
        ' Comparing totals as text would put Birch's "8" after Ash's "11"'s place in the order;
        ' compared as numbers, Ash's 11 must come before Birch's 8.
        Assert.True(page.IndexOf("1  F1 Ash") < page.IndexOf("2  F2 Birch"))
        Assert.Contains("</B>19</FONT>", page)
        Screens.Answer("No")
        screen.CreateTopTeambtn.PerformClick()
        Assert.DoesNotContain("F1 Ash", File.ReadAllText("forms/Misc/TopTeamStandings.htm"))
        screen.Close()
    End Sub

    <Fact>
    Public Sub IndividualResultsRankRidersByPointsWithPlacesByPosition()
        Dim screen = OpenReports()
        screen.CreateAllIdivResultBtn.PerformClick()
        Dim results = Rows("forms/jrrpts/IndividualResults.htm")
        ' Ash and Gum tie on 11: they take places 1 and 2, in either order.
        Assert.Equal({"1|Junior Class 1|A|1", "1|Junior Class 1|A|2"}, results.Take(2).Select(Function(row) row.Substring(0, 20)))
        Assert.Equal({"|1|F1 Ash|Valley Junior|11", "|8|F8 Gum|Oak Junior|11"}, results.Take(2).Select(Function(row) row.Substring(20)).OrderBy(Function(row) row))
        Assert.Equal("1|Junior Class 1|A|3|2|F2 Birch|Valley Junior|8", results(2))
        Assert.Contains("14|Junior Class 14|B|1|6|F6 Fir|Blue Ridge Junior|6", results)
        screen.Close()
    End Sub

    <Fact>
    Public Sub JudgePlacingReportsCoverEveryDivisionWithJuniorClasses()
        Dim screen = OpenReports()
        screen.CreateJudgePlaceRpts.PerformClick()
        ' Judge placing page names join the meet number, division, a class kind and class number
        ' with today's date.
        Dim day = Format(Today, "yyyy-MM-dd")
        Dim nonspeed = File.ReadAllText("forms/jrrpts/Junior-2-1Nonspeedclass1" & day & ".htm")
        Assert.Contains("Junior Class 1", nonspeed)
        Assert.Contains("F8 Gum", nonspeed)
        ' Class 2's card was written for division 4, and this checks that division 4 is reported
        ' too.
        Assert.True(File.Exists("forms/jrrpts/Junior-2-4Nonspeedclass2" & day & ".htm"), "division 4 is reported")
        Assert.Contains("F6 Fir", File.ReadAllText("forms/jrrpts/Junior-2-2speedclass14" & day & ".htm"))
        screen.Close()
    End Sub

    <Fact>
    Public Sub OverallStandingsAddEachTeamsPointsAcrossTheSeasonsMeets()
        ' A senior team is not ranked on the junior page.
        sqlcallsadmin.AddTeam("Hill Senior", "9", "A", "4")
        sqlcallsadmin.addarider(New rider With {.FirstName = "S", .LastName = "Stone", .RiderNumber = "40", .TeamCode = "9", .Grade = "Senior"})
        Dim screen = OpenReports()
        Screens.Answer("OK")
        screen.CreateJrOverallStandingsBtn.PerformClick()
        ' Columns are Junior-1, Junior-2 and total. Valley's 20 is 6+5+9 from the earlier meet,
        ' plus 19 now, giving 39.
        Assert.Equal({"A|1|Valley Junior|20|19|39", "A|2|Oak Junior|0|11|11", "B|1|Blue Ridge Junior|0|9|9"}, Rows("forms/Misc/TeamOverallStandings.htm"))
        screen.Close()
    End Sub

    <Fact>
    Public Sub EndOfSeasonResultsRankRidersByTotalPointsAsNumbers()
        ' Stone belongs to team 5, so his senior rows name Blue Ridge Junior.
        sqlcallsadmin.addarider(New rider With {.FirstName = "S", .LastName = "Stone", .RiderNumber = "40", .TeamCode = "5", .Grade = "Senior"})
        insertmeetschedule(New schedule With {.MeetNumber = "Senior-1", .TypeofMeet = "Senior"})
        Card("Senior-1", 3, 1, 2, "40:1:7")
        ' A rider in the 14th place of a card is counted too.
        Card("Senior-1", 4, 1, 2, Enumerable.Range(1, 13).Select(Function(k) "99:" & k & ":1").Concat({"40:14:2"}).ToArray())
        Dim screen = OpenReports()
        Screens.Answer("OK")
        screen.CreateJrEndofSeasonResults.PerformClick()
        ' Season totals are Ash 11+5=16, Birch 8+6=14, Gum 11 and Hay 9. Ranking them as text
        ' would put Hay's "9" first.
        Assert.Equal({"1|Junior Class 1|1|1|F1 Ash|Valley Junior|16", "1|Junior Class 1|2|2|F2 Birch|Valley Junior|14",
                      "1|Junior Class 1|3|8|F8 Gum|Oak Junior|11", "1|Junior Class 1|4|9|F9 Hay|Valley Junior|9"},
                     Rows("forms/jrrpts/EndofSeasonrpts.htm").Where(Function(row) row.StartsWith("1|")))
        Assert.Contains("14|Junior Class 14|1|6|F6 Fir|Blue Ridge Junior|6", Rows("forms/jrrpts/EndofSeasonrpts.htm"))
        Screens.Answer("OK")
        screen.CreateSrEndofSeasonResults.PerformClick()
        Assert.Equal({"3|Senior Class 3|1|40|S Stone|Blue Ridge Junior|7", "4|Senior Class 4|1|40|S Stone|Blue Ridge Junior|2"}, Rows("forms/srrpts/EndofSeasonrpts.htm"))
        screen.Close()
    End Sub
End Class
