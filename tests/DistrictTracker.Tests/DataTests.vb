''' <summary>The first commit's data routines on a database made from District.sql.</summary>
Public Class DataTests
    ''' <summary>
    ''' xUnit makes a new instance for each test, so this runs before every test. Each test then
    ''' expects to find only its own rows, for example the one team at slot 0 or a Nothing
    ''' MeetNumber in slot 1.
    ''' </summary>
    Public Sub New()
        TestDatabase.Fresh()
    End Sub

    <Fact>
    Public Sub TeamWrittenWithAddTeamComesBack()
        ' The asserts below read back the first three arguments as team name, team code and
        ' division; the fourth value is not checked here.
        sqlcallsadmin.AddTeam("Blue Ridge", "7", "B", "4")
        Dim teams(10) As team
        ' getallteams fills the array that is passed in, which has eleven slots (0 to 10); the one
        ' stored team is expected in slot 0.
        sqlcallsadmin.getallteams(teams)
        Assert.Equal("Blue Ridge", teams(0).teamname)
        Assert.Equal("7", teams(0).teamcode)
        Assert.Equal("B", teams(0).teamdivision)
        Dim name As String = ""
        ' getteamname returns its result through the second argument, so name starts empty and is
        ' expected to hold the team found by code "7".
        sqlcallsadmin.getteamname("7", name)
        Assert.Equal("Blue Ridge", name)
    End Sub

    <Fact>
    Public Sub RidersCoachesAndHorsesAreChangedByTheirWholeKey()
        sqlcallsadmin.AddTeam("Blue Ridge", "7", "B", "4")
        ' Rider 5 is in both grades: the junior's edit and delete leave the senior alone.
        sqlcallsadmin.addarider(New rider With {.FirstName = "Jo", .LastName = "Young", .RiderNumber = "5", .TeamCode = "7", .Grade = "Junior"})
        sqlcallsadmin.addarider(New rider With {.FirstName = "Sam", .LastName = "Old", .RiderNumber = "5", .TeamCode = "7", .Grade = "Senior"})
        ' The last two arguments are the rider's old number and grade, and together they are the
        ' key. Junior 5 is renumbered to 6, and Senior 5, which has the same number, must not
        ' change.
        sqlcallsadmin.updateonerider(New rider With {.FirstName = "Jo", .LastName = "Young", .RiderNumber = "6", .TeamCode = "7", .Grade = "Junior"}, "5", "Junior")
        ' checkonerider is False while the number is taken in the grade.
        Assert.False(sqlcallsadmin.checkonerider("6", "Junior"))
        Assert.False(sqlcallsadmin.checkonerider("5", "Senior"))
        ' Deleting also keys on number and grade. Junior 6 becomes free (True) and Senior 5 stays
        ' taken (False).
        sqlcallsadmin.deleterider("6", "Junior")
        Assert.True(sqlcallsadmin.checkonerider("6", "Junior"))
        Assert.False(sqlcallsadmin.checkonerider("5", "Senior"))
        ' A coach's names can change.
        sqlcallsadmin.addacoach(New coach With {.FirstName = "Ann", .LastName = "Coachman", .TeamCode = "7"})
        ' The old first and last names are passed as the key, so the row is found by the names
        ' that this call replaces.
        sqlcallsadmin.updateonecoach(New coach With {.FirstName = "Anne", .LastName = "Rider", .TeamCode = "7"}, "Ann", "Coachman")
        Dim coaches(10) As coach
        sqlcallsadmin.getallcoachs(coaches)
        Assert.Equal("Anne Rider", coaches(0).FirstName & " " & coaches(0).LastName)
        ' A team's horses are listed with their riders.
        sqlcallsadmin.addahorse(New horse With {.RiderNumber = "5", .Teamcode = "7", .Teamname = "Blue Ridge", .Name = "Comet", .Registration = "C-1"})
        ' With AllowUserToAddRows off, the grid has no trailing blank row, so Rows(0) is the first
        ' horse. The three columns hold what the assert reads back.
        Dim grid As New DataGridView With {.AllowUserToAddRows = False, .ColumnCount = 3}
        sqlcallsadmin.getteamhorses("7", grid)
        ' The assert shows cell 0 holds the horse name, cell 1 the rider number and cell 2 the
        ' registration.
        Assert.Equal("Comet 5 C-1", grid.Rows(0).Cells(0).Value & " " & grid.Rows(0).Cells(1).Value & " " & grid.Rows(0).Cells(2).Value)
    End Sub

    <Fact>
    Public Sub MeetWrittenWithInsertmeetscheduleComesBack()
        insertmeetschedule(New schedule With {.DistrictNumber = "4", .MeetNumber = "Junior-2", .MeetDate = "3/14/2027",
                                              .NumberofRings = 2, .TypeofMeet = "Junior", .Currentmeet = "YES",
                                              .StandardOrModified = "Modified", .MaxpointsForFirst = 6})
        Dim meets(10) As schedule
        ' retrievemeetscheduling fills the array that is passed in. With one meet written, slot 0
        ' holds it and slot 1 keeps a Nothing MeetNumber, which marks the end of the list.
        retrievemeetscheduling(meets)
        Assert.Equal("Junior-2", meets(0).MeetNumber)
        Assert.Equal(2, meets(0).NumberofRings)
        Assert.Equal(6, meets(0).MaxpointsForFirst)
        Assert.Equal("Modified", meets(0).StandardOrModified)
        Assert.Equal("YES", meets(0).Currentmeet)
        Assert.Null(meets(1).MeetNumber)
    End Sub

    <Fact>
    Public Sub DelemeetriderRemovesOnlyItsRow()
        schedulesqlcalls.insertmeetrider(NewRider("Junior-1", "12", "Avery", "Junior", "7"))
        schedulesqlcalls.insertmeetrider(NewRider("Junior-1", "13", "Brook", "Junior", "7"))
        ' The row to delete is named by a meetrider built from the same five values that were used
        ' to insert it.
        schedulesqlcalls.delemeetrider(NewRider("Junior-1", "12", "Avery", "Junior", "7"))
        Dim riders(10) As meetrider
        ' Every slot starts as an empty meetrider, so after the call the first slot whose
        ' ridernumber is Nothing marks where the stored riders end.
        For i = 0 To 10
            riders(i) = NewRider(Nothing, Nothing, Nothing, Nothing, Nothing)
        Next
        ' The third argument is the meet type. Only rider 13 should remain in Junior-1 after the
        ' delete.
        schedulesqlcalls.getMeetRiders("Junior-1", riders, "Junior")
        Assert.Equal("13", riders(0).ridernumber)
        Assert.Null(riders(1).ridernumber)
    End Sub

    <Fact>
    Public Sub GetMeetRidersFindsRidersByGradeAndMeetType()
        Dim rider = NewRider("Senior-3", "40", "Casey", "Senior", "7")
        ' classes and classring share one index. The rider is entered in class 2 with "X" and ring
        ' "1", and both values must come back unchanged.
        rider.classes(2) = "X"
        rider.classring(2) = "1"
        schedulesqlcalls.insertmeetrider(rider)
        ' Drew is in the same meet but is graded Junior, so the Senior lookup must return only
        ' Casey.
        schedulesqlcalls.insertmeetrider(NewRider("Senior-3", "41", "Drew", "Junior", "7"))
        Dim riders(10) As meetrider
        For i = 0 To 10
            riders(i) = NewRider(Nothing, Nothing, Nothing, Nothing, Nothing)
        Next
        schedulesqlcalls.getMeetRiders("Senior-3", riders, "Senior")
        Assert.Equal("40", riders(0).ridernumber)
        Assert.Equal("X", riders(0).classes(2))
        Assert.Equal("1", riders(0).classring(2))
        Assert.Null(riders(1).ridernumber)
    End Sub
End Class
