''' <summary>One team of the current meet scheduled on its one-team screen, from the start form.</summary>
Public Class OneTeamTests
    Public Sub New()
        TestDatabase.Fresh()
    End Sub

    ''' <summary>Picks the team on the start form and works its one-team screen.</summary>
    Private Sub Schedule(ByVal teamname As String, ByVal screenname As String, ByVal work As Action(Of Form))
        Dim start As New DistrictTracker
        start.Show()
        ' Raising the drop-down event fills OneTeamlst, so the team name can then be selected.
        Raise(start, "OneTeamlst_DropDown", EventArgs.Empty)
        start.OneTeamlst.SelectedItem = teamname
        ' The handler is set before the click so that it catches the one-team screen that
        ' OneTeambtn opens.
        OnNextForm(screenname, Sub(screen) work(screen))
        start.OneTeambtn.PerformClick()
        start.Close()
    End Sub

    Private Function Stored(ByVal meet As String, ByVal typeofmeet As String) As meetrider()
        Dim riders(10) As meetrider
        For i = 0 To 10
            riders(i) = NewRider(Nothing, Nothing, Nothing, Nothing, Nothing)
        Next
        schedulesqlcalls.getMeetRiders(meet, riders, typeofmeet)
        Return riders.Where(Function(rider) rider.ridernumber <> "").ToArray()
    End Function

    <Fact>
    Public Sub JuniorTeamEntriesAreSavedInTheTeamsRingWithinTheClassLimit()
        TestDatabase.CurrentMeet("Junior", "1 Ash 3 2 1", "2 Birch 3 2 1", "3 Cedar 3 2 1", "4 Dale 3 2 1", "5 Elm 3 2", "6 Fir 5 1 1")
        Dim messages As New List(Of String)
        Dim shown As String() = Nothing
        Schedule("Valley Junior", "JuniorOneTeam", Sub(screen)
                                                       Dim grid = CType(screen, JuniorOneTeam).DataGridView1
                                                       shown = grid.Rows.Cast(Of DataGridViewRow).Select(Function(row) CStr(row.Cells(1).Value)).ToArray()
                                                       Screens.Answer("OK", messages)
                                                       ' Row 4 is Elm. Column 2 (class 1) is refused
                                                       ' because four teammates fill it, while column 4
                                                       ' (class 3) is accepted.
                                                       Raise(screen, "DataGridView1_CellContentClick", New DataGridViewCellEventArgs(2, 4))
                                                       Raise(screen, "DataGridView1_CellContentClick", New DataGridViewCellEventArgs(4, 4))
                                                       CType(screen, JuniorOneTeam).Updatebtn.PerformClick()
                                                   End Sub)
        Assert.Equal({"1", "2", "3", "4", "5"}, shown)
        Assert.Contains("too many entries in a class", messages.Single())
        Dim elm = Stored("Junior-2", "Junior").Single(Function(rider) rider.ridernumber = "5")
        ' Column 4 is saved as classes(3), in ring "2", the team's ring.
        Assert.Equal(("", "X", "2"), (elm.classes(1) & "", elm.classes(3), elm.classring(3)))
        ' The class 3 ring 2 report lists Elm, and rider 6 of the other team appears in the class
        ' 1 ring 1 report.
        Assert.Contains("|5|Valley Junior|", ReportsTests.Rows("forms/jrclass/class3-ring2.htm")(0))
        Assert.Contains("|6|", ReportsTests.Rows("forms/jrclass/class1-ring1.htm")(0))
    End Sub

    <Fact>
    Public Sub SeniorTeamEntriesTakeAPartnerAndKeepItOutOfTheClasses()
        TestDatabase.CurrentMeet("Senior", "1 Ash 3 1 1", "2 Birch 3 1", "6 Fir 5 2 1")
        Schedule("Valley Senior", "SeniorOneTeam", Sub(screen)
                                                       Dim team = CType(screen, SeniorOneTeam)
                                                       ' Column 3 in row 1 enters Birch in class 2; column
                                                       ' 18 in row 0 enters Ash in pairs, and Partnerlst
                                                       ' then takes 2.
                                                       Raise(screen, "DataGridView1_CellContentClick", New DataGridViewCellEventArgs(3, 1))
                                                       Raise(screen, "DataGridView1_CellContentClick", New DataGridViewCellEventArgs(18, 0))
                                                       team.Partnerlst.SelectedItem = "2"
                                                       team.Updatebtn.PerformClick()
                                                   End Sub)
        Dim saved = Stored("Senior-2", "Senior")
        Dim ash = saved.Single(Function(rider) rider.ridernumber = "1")
        ' Ash's pairs entry is saved as classes(17) in ring 1 with partner 2; classes(18) stays
        ' empty.
        Assert.Equal(("2", "X", "", "1"), (ash.pairingpartner, ash.classes(17), ash.classes(18) & "", ash.classring(17)))
        Dim birch = saved.Single(Function(rider) rider.ridernumber = "2")
        Assert.Equal(("X", "1"), (birch.classes(2), birch.classring(2)))
        ' The class 2 ring 1 report lists Birch, number 2, for Valley Senior.
        Assert.Contains("|2|Valley Senior|", ReportsTests.Rows("forms/srclass/class2-ring1.htm")(0))
    End Sub
End Class
