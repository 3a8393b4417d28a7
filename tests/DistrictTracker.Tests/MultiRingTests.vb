''' <summary>The multi-ring scheduling screens and the dialogs they open.</summary>
Public Class MultiRingTests
    Public Sub New()
        TestDatabase.Fresh()
    End Sub

    Private Function Numbers(ByVal grid As DataGridView) As String()
        ' Cell 1 of each row holds the rider number.
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(row) CStr(row.Cells(1).Value)).ToArray()
    End Function

    Private Function Stored(ByVal meet As String, ByVal typeofmeet As String) As meetrider()
        Dim riders(10) As meetrider
        For i = 0 To 10
            riders(i) = NewRider(Nothing, Nothing, Nothing, Nothing, Nothing)
        Next
        ' The slots are pre-filled as in the other tests, and only those getMeetRiders filled with
        ' a number are returned.
        schedulesqlcalls.getMeetRiders(meet, riders, typeofmeet)
        Return riders.Where(Function(rider) rider.ridernumber <> "").ToArray()
    End Function

    ''' <summary>Clicks a cell of a rider grid, as its CellContentClick handler gets it.</summary>
    Private Sub ClickRider(ByVal screen As Form, ByVal tab As String, ByVal row As Integer, ByVal column As Integer)
        ' The tab letter picks the handler, so "A" raises ADivisionRiders_CellContentClick. The
        ' event arguments are column, then row.
        Raise(screen, tab & "DivisionRiders_CellContentClick", New DataGridViewCellEventArgs(column, row))
    End Sub

    <Fact>
    Public Sub AddmeetriderAddsTheGradesRidersMissingFromTheMeet()
        TestDatabase.CurrentMeet("Junior", "12 Avery 3 1 1")
        sqlcallsadmin.addarider(New rider With {.FirstName = "Eve", .LastName = "Ellis", .RiderNumber = "33", .TeamCode = "5", .Grade = "Junior"})
        ' Eve is a Junior not yet in the meet, and Sam is a Senior, so only Eve should be offered
        ' for the Junior meet.
        sqlcallsadmin.addarider(New rider With {.FirstName = "Sam", .LastName = "Stone", .RiderNumber = "40", .TeamCode = "5", .Grade = "Senior"})
        Dim offered As New List(Of String)
        OnNextForm("Addmeetrider", Sub(dialog)
                                       Dim add = CType(dialog, Addmeetrider)
                                       ' Each item reads as the number, two spaces, then
                                       ' "last,first".
                                       offered.AddRange(add.CheckedListBox1.Items.Cast(Of String))
                                       add.OK_Button.PerformClick()
                                   End Sub)
        ' This call opens Addmeetrider, and after OK Eve is stored in Junior-2.
        utilities.getcountsforriders("Junior", "Junior-2")
        Assert.Equal({"33  Ellis,Eve"}, offered)
        Dim added = Stored("Junior-2", "Junior").Single(Function(rider) rider.ridernumber = "33")
        ' The added rider carries team 5's code, its name and its division B.
        Assert.Equal(("5", "Blue Ridge Junior", "B"), (added.teamcode, added.teamname, added.teamdivision))
    End Sub

    <Fact>
    Public Sub RidersMarkedOutAreLeftOffTheGridsAndSavedAsNotAvailable()
        TestDatabase.CurrentMeet("Junior", "12 Avery 3 1 1 3", "9 Bell 3 1 1", "100 Cole 5 2 1", "21 Dunn 5 2 1", "30 Eden 5 2")
        Dim messages As New List(Of String)
        ' Answering No to the availability question leads to the RiderAvailable dialog.
        Screens.Answer("No", messages)
        OnNextForm("RiderAvailable", Sub(dialog)
                                         Dim available = CType(dialog, RiderAvailable)
                                         For i = 0 To available.CheckedListBox1.Items.Count - 1
                                             Dim item = CStr(available.CheckedListBox1.Items(i))
                                             ' Only riders 9 and 21 are checked, and those two are
                                             ' left off the grids.
                                             available.CheckedListBox1.SetItemChecked(i, item.StartsWith("9 ") Or item.StartsWith("21 "))
                                         Next
                                         available.OK_Button.PerformClick()
                                     End Sub)
        Dim screen As New JuniorMultiDivisionMultiRing
        screen.Show()
        Assert.Contains("Are all riders on the teams available", messages.Single())
        ' dontrider is True after the question. The later tests set it True themselves and queue
        ' no answer for it.
        Assert.True(dontrider)
        ' Rider 9 of the division A team and rider 21 of the division B team are missing, which
        ' leaves 12 on tab A and 100 and 30 on tab B.
        Assert.Equal({"12"}, Numbers(screen.ADivisionRiders))
        Assert.Equal({"100", "30"}, Numbers(screen.BDivisionRiders))
        Assert.Equal("Valley Junior", screen.ADivisionTeams.Rows(0).Cells(0).Value)
        Assert.Equal("Blue Ridge Junior", screen.BDivisionTeams.Rows(0).Cells(0).Value)
        screen.Updatebtn.PerformClick()
        Dim saved = Stored("Junior-2", "Junior")
        Assert.Equal("X", saved.Single(Function(rider) rider.ridernumber = "9").notavailable)
        Assert.Equal("X", saved.Single(Function(rider) rider.ridernumber = "21").notavailable)
        ' Rider 12's classes 1 and 3 come back marked "X", while 9 and 21 are saved with
        ' notavailable "X".
        Assert.Equal({"X", "X"}, {saved.Single(Function(rider) rider.ridernumber = "12").classes(1), saved.Single(Function(rider) rider.ridernumber = "12").classes(3)})

        ' The question is not asked again for the meet; the same riders are left off.
        Dim again As New JuniorMultiDivisionMultiRing
        again.Show()
        Assert.Equal({"12"}, Numbers(again.ADivisionRiders))
        Assert.Equal({"100", "30"}, Numbers(again.BDivisionRiders))
        again.Close()
    End Sub

    <Fact>
    Public Sub TeamsWithNoRingGetOneAndTheirRidersLandOnItsTab()
        TestDatabase.CurrentMeet("Junior", "12 Avery 3 0 1", "9 Bell 3 0", "100 Cole 5 0 1")
        dontrider = True
        Dim rings As New List(Of String)
        OnNextForm("RingAssignment", Sub(dialog)
                                         Dim assign = CType(dialog, RingAssignment)
                                         rings.AddRange(assign.RingColumn.Items.Cast(Of String))
                                         For Each row As DataGridViewRow In assign.RingGrid.Rows
                                             ' Cell 3 holds the team code and cell 2 the ring, so
                                             ' team 3 goes to ring 2 and team 5 to ring 4.
                                             row.Cells(2).Value = If(row.Cells(3).Value = "3", "2", "4")
                                         Next
                                         assign.OK_Button.PerformClick()
                                     End Sub)
        Dim screen As New JuniorMultiDivisionMultiRing
        screen.Show()
        Assert.Equal({"1", "2", "3", "4"}, rings)
        ' Ring 2 riders show on tab B and ring 4 riders on tab D.
        Assert.Equal({"12", "9"}, Numbers(screen.BDivisionRiders))
        Assert.Equal({"100"}, Numbers(screen.DDivisionRiders))
        Dim found(10) As teamring
        schedulesqlcalls.getteamrings("Junior-2", found)
        ' getteamrings returns the saved pairs; they are sorted so the order they are stored in
        ' does not matter.
        Assert.Equal({"3:2", "5:4"}, found.Where(Function(ring) ring.teamcode <> "").Select(Function(ring) ring.teamcode & ":" & ring.ring).OrderBy(Function(pair) pair))
        screen.Close()
    End Sub

    <Fact>
    Public Sub RingAssignmentSavesTheRingBeingEdited()
        TestDatabase.CurrentMeet("Senior", "12 Avery 3 0 1")
        dontrider = True
        OnNextForm("RingAssignment", Sub(dialog)
                                         Dim assign = CType(dialog, RingAssignment)
                                         ' The ring is chosen in the open editing combo box, not
                                         ' by setting the cell value, so "3" is saved only if OK
                                         ' commits the edit in progress.
                                         assign.RingGrid.CurrentCell = assign.RingGrid.Rows(0).Cells(2)
                                         assign.RingGrid.BeginEdit(True)
                                         CType(assign.RingGrid.EditingControl, ComboBox).SelectedItem = "3"
                                         assign.OK_Button.PerformClick()
                                     End Sub)
        Dim screen As New SeniorMultiDivisionMultiRing
        screen.Show()
        Dim found(10) As teamring
        schedulesqlcalls.getteamrings("Senior-2", found)
        Assert.Equal("3", found(0).ring)
        ' Ring 3 puts the rider on tab C.
        Assert.Equal({"12"}, Numbers(screen.CDivisionRiders))
        screen.Close()
    End Sub

    <Fact>
    Public Sub CancellingRingAssignmentClosesTheScreen()
        TestDatabase.CurrentMeet("Senior", "12 Avery 3 0 1")
        dontrider = True
        OnNextForm("RingAssignment", Sub(dialog) CType(dialog, RingAssignment).Cancel_Button.PerformClick())
        Dim screen As New SeniorMultiDivisionMultiRing
        ' ShowDialog returns after Cancel; the screen is then hidden and no riders were loaded.
        screen.ShowDialog()
        Assert.False(screen.Visible)
        Assert.Equal(0, screen.ADivisionRiders.Rows.Count)
    End Sub

    <Fact>
    Public Sub ClassClicksKeepTheClassLimitTheEtrotRuleAndTakePartnersOnEveryTab()
        TestDatabase.CurrentMeet("Junior", "1 Ash 3 1 1", "2 Birch 3 1 1", "3 Cedar 3 1 1", "4 Dale 3 1 1", "5 Elm 3 1", "6 Fir 5 3", "7 Gum 5 3")
        ' A partner stored as "0" is no partner.
        Dim dale = Stored("Junior-2", "Junior").Single(Function(rider) rider.ridernumber = "4")
        dale.pairingpartner = "0"
        ' The rider is rewritten by deleting and inserting again, so the stored partner becomes
        ' "0".
        schedulesqlcalls.delemeetrider(dale)
        schedulesqlcalls.insertmeetrider(dale)
        dontrider = True
        Dim screen As New JuniorMultiDivisionMultiRing
        screen.Show()
        Dim grid = screen.ADivisionRiders
        ' Column 19 is the pairs class; Dale's stays blank because a "0" partner counts as no
        ' partner.
        Assert.Equal("", grid.Rows(3).Cells(19).Value & "")
        ' Class 1 allows four entries a team; the fifth is refused and left blank, and the team's
        ' slots left stay as they were.
        Dim teamleft = CInt(screen.ADivisionTeams.Rows(0).Cells(20).Value)
        Dim messages As New List(Of String)
        Screens.Answer("OK", messages)
        ' Row 4 is Elm, the fifth Valley rider. Column 2 is class 1, which already holds four
        ' entries from this team.
        ClickRider(screen, "A", 4, 2)
        Assert.Contains("too many entries in a class", messages.Single())
        Assert.Equal("", grid.Rows(4).Cells(2).Value & "")
        Assert.Equal(teamleft, CInt(screen.ADivisionTeams.Rows(0).Cells(20).Value))
        ' A click marks and a second click unmarks; the team's slots left follow.
        ClickRider(screen, "A", 4, 3)
        Assert.Equal("X", grid.Rows(4).Cells(3).Value)
        ' After Elm's click in column 3, the team row's cell 3 is expected to read 3.
        Assert.Equal(3, CInt(screen.ADivisionTeams.Rows(0).Cells(3).Value))
        ClickRider(screen, "A", 4, 3)
        Assert.Equal("", grid.Rows(4).Cells(3).Value)
        ' An etrot entry marks the classes it excludes n/a.
        ClickRider(screen, "A", 0, 7)
        ' The etrot in column 7 turns columns 5, 10 and 14 to "n/a" for the same rider.
        Assert.Equal({"X", "n/a", "n/a", "n/a"}, {grid.Rows(0).Cells(7).Value, grid.Rows(0).Cells(5).Value, grid.Rows(0).Cells(10).Value, grid.Rows(0).Cells(14).Value})
        ' The pairs class takes a partner from the tab's own list, on ring 1 and on ring 3.
        ClickRider(screen, "A", 1, 19)
        Assert.True(screen.APartnerlst.Visible)
        screen.APartnerlst.SelectedItem = "3"
        ' Picking "3" writes the partner into column 20 next to the pairs mark and hides the list.
        Assert.Equal({"X", "3"}, {grid.Rows(1).Cells(19).Value, grid.Rows(1).Cells(20).Value})
        Assert.False(screen.APartnerlst.Visible)
        screen.TabControl1.SelectedTab = screen.TabPage3
        ' TabPage3 is tab C. The same pairs click there uses CPartnerlst, so each tab keeps its
        ' own list.
        ClickRider(screen, "C", 0, 19)
        screen.CPartnerlst.SelectedItem = "7"
        Assert.Equal("7", screen.CDivisionRiders.Rows(0).Cells(20).Value)
        screen.Updatebtn.PerformClick()
        Dim saved = Stored("Junior-2", "Junior")
        Assert.Equal("3", saved.Single(Function(rider) rider.ridernumber = "2").pairingpartner)
        Assert.Equal("7", saved.Single(Function(rider) rider.ridernumber = "6").pairingpartner)
        ' A grid column maps to class index column minus one. Fir's pairs click in column 19 is
        ' saved in classring(18) with ring 3, and Ash's etrot in column 7 is saved as classes(6).
        Assert.Equal("3", saved.Single(Function(rider) rider.ridernumber = "6").classring(18))
        Assert.Equal("X", saved.Single(Function(rider) rider.ridernumber = "1").classes(6))
    End Sub

    <Fact>
    Public Sub AFullTeamRefusesAnEntryInAClassWithRoom()
        ' A division D team of two riders may make 16 entries in all: Ash holds 11, Birch 5.
        sqlcallsadmin.AddTeam("Dell Junior", "7", "D", "4")
        ' Trace: Ash's entries plus Birch's make 16, the limit for this division D team of two, so
        ' no slots are left.
        TestDatabase.CurrentMeet("Junior", "1 Ash 7 1 1 2 3 4 5 7 8 9 11 12 13", "2 Birch 7 1 1 2 3 14 15")
        dontrider = True
        Dim screen As New JuniorMultiDivisionMultiRing
        screen.Show()
        Dim messages As New List(Of String)
        Screens.Answer("OK", messages)
        ' Column 17 is a class with room, but the team total is full, so the entry is refused and
        ' slots left stays 0.
        ClickRider(screen, "A", 1, 17)
        Assert.Contains("Dell Junior has too many entries", messages.Single())
        Assert.Equal("", screen.ADivisionRiders.Rows(1).Cells(17).Value & "")
        Assert.Equal(0, CInt(screen.ADivisionTeams.Rows(0).Cells(20).Value))
        ' A refused class that blocks the etrots leaves them free again.
        Screens.Answer("OK")
        ' Column 6 is refused, and etrot columns 7 and 11, which it would block, stay blank.
        ClickRider(screen, "A", 1, 6)
        Assert.Equal({"", "", ""}, {screen.ADivisionRiders.Rows(1).Cells(6).Value & "", screen.ADivisionRiders.Rows(1).Cells(7).Value & "", screen.ADivisionRiders.Rows(1).Cells(11).Value & ""})
        screen.Close()
    End Sub

    <Fact>
    Public Sub SeniorEntriesKeepTheClassLimitTakePartnersAndAreSavedWithAvailability()
        TestDatabase.CurrentMeet("Senior", "1 Ash 3 1 1", "2 Birch 3 1 1", "3 Cedar 3 1 1", "4 Dale 3 1 1", "5 Elm 3 1", "6 Fir 5 4", "7 Gum 5 4", "8 Hay 5 4")
        Screens.Answer("No")
        OnNextForm("RiderAvailable", Sub(dialog)
                                         Dim available = CType(dialog, RiderAvailable)
                                         ' Only the last item, rider 8, is checked, and it is
                                         ' saved as not available.
                                         available.CheckedListBox1.SetItemChecked(available.CheckedListBox1.Items.Count - 1, True)
                                         available.OK_Button.PerformClick()
                                     End Sub)
        Dim screen As New SeniorMultiDivisionMultiRing
        screen.Show()
        Assert.Equal({"1", "2", "3", "4", "5"}, Numbers(screen.ADivisionRiders))
        Assert.Equal({"6", "7"}, Numbers(screen.DDivisionRiders))
        Dim messages As New List(Of String)
        ' Senior team rows hold slots left in cell 19, one column before the Junior screen.
        Dim teamleft = CInt(screen.ADivisionTeams.Rows(0).Cells(19).Value)
        Screens.Answer("OK", messages)
        ClickRider(screen, "A", 4, 2)
        Assert.Contains("too many entries in a class", messages.Single())
        Assert.Equal("", screen.ADivisionRiders.Rows(4).Cells(2).Value & "")
        Assert.Equal(teamleft, CInt(screen.ADivisionTeams.Rows(0).Cells(19).Value))
        ' Column 17 is class 16. Elm is saved with "X", ring "1" and numberevents "1".
        ClickRider(screen, "A", 4, 17)
        screen.TabControl1.SelectedTab = screen.TabPage4
        ClickRider(screen, "D", 0, 18)
        screen.DPartnerlst.SelectedItem = "7"
        ' On the Senior grid the pairs class is column 18 and the partner is column 19.
        Assert.Equal({"X", "7"}, {screen.DDivisionRiders.Rows(0).Cells(18).Value, screen.DDivisionRiders.Rows(0).Cells(19).Value})
        screen.Updatebtn.PerformClick()
        Dim saved = Stored("Senior-2", "Senior")
        Dim elm = saved.Single(Function(rider) rider.ridernumber = "5")
        Assert.Equal(("X", "1", "1"), (elm.classes(16), elm.classring(16), elm.numberevents))
        Dim fir = saved.Single(Function(rider) rider.ridernumber = "6")
        ' Fir's pairs entry is saved as classes(17) in ring 4 with partner 7; classes(18) stays
        ' empty because column 19 holds the partner.
        Assert.Equal(("7", "X", "", "4"), (fir.pairingpartner, fir.classes(17), fir.classes(18) & "", fir.classring(17)))
        Assert.Equal("X", saved.Single(Function(rider) rider.ridernumber = "8").notavailable)

        Dim again As New SeniorMultiDivisionMultiRing
        again.Show()
        ' Reopening shows the saved entry and partner again, and rider 8 stays off tab D.
        Assert.Equal("X", again.ADivisionRiders.Rows(4).Cells(17).Value)
        Assert.Equal("7", again.DDivisionRiders.Rows(0).Cells(19).Value)
        Assert.Equal({"6", "7"}, Numbers(again.DDivisionRiders))
        again.Close()
    End Sub
End Class
