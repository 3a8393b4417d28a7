''' <summary>Meet scheduling and the Administration screen, through the screens' own code.</summary>
Public Class AdministrationTests

    ''' <summary>
    ''' xUnit builds a new instance of this class for every Fact, so TestDatabase.Fresh runs once
    ''' before each test rather than once for the whole class.
    ''' </summary>
    Public Sub New()
        TestDatabase.Fresh()
    End Sub

    Private Function Meets() As schedule()
        ' Declaring all(10) gives eleven elements, indices 0 through 10, which are handed to
        ' retrievemeetscheduling to fill.
        Dim all(10) As schedule
        retrievemeetscheduling(all)
        ' Slots that hold no meet are dropped by testing MeetNumber against ""; VB string
        ' comparison treats a Nothing string as equal to "", so slots never written are dropped as
        ' well.
        Return all.Where(Function(meet) meet.MeetNumber <> "").ToArray()
    End Function

    ''' <summary>Fills MeetSchedule's fields as a user would and presses Submit.</summary>
    Private Sub Submit(ByVal screen As MeetSchedule, ByVal meet As String, ByVal rings As String, ByVal current As Boolean)
        screen.ComboBox2.SelectedItem = rings
        ' The meet is chosen only when ComboBox3 lists it; otherwise the box keeps what it already
        ' shows, such as the meet a row click loaded.
        If screen.ComboBox3.Items.Contains(meet) Then screen.ComboBox3.SelectedItem = meet
        screen.CheckBox1.Checked = current
        ' The fields are set first and the click comes last, so the Submit handler reads the
        ' values as a user would have left them.
        screen.SetDistSubmitbtn.PerformClick()
    End Sub

    <Fact>
    Public Sub MeetsAreAddedEditedAndMarkedCurrent()
        Dim screen As New MeetSchedule
        screen.Show()
        Dim messages As New List(Of String)
        ' Each Answer call is made before the press that shows a message, and the shown text is
        ' collected into messages for the asserts that follow.
        Screens.Answer("OK", messages)
        ' Junior-1 is saved without the current mark, so with no current meet the only message
        ' must ask for one to be set up.
        Submit(screen, "Junior-1", "2", False)
        Assert.Contains("set up a current Meet", messages.Single())
        Submit(screen, "Senior-2", "1", True)
        ' The expected banner takes its date from the last meet returned, here Senior-2, and the
        ' same text must reach the shared Meettext and three screens' text boxes.
        Dim banner = "the current Senior Meet Scheduled is Meet # Senior-2 on " & Meets().Last().MeetDate
        Assert.Equal(banner, DistrictTracker.Meettext)
        Assert.Equal(banner, screen.TextBox1.Text)
        Assert.Equal(banner, Global.DistrictTracker.My.MyProject.Forms.DistrictTracker.TextBox1.Text)
        Assert.Equal(banner, Global.DistrictTracker.My.MyProject.Forms.Administration.TextBox2.Text)
        ' Max points left empty are asked for, and nothing is saved.
        screen.Maxpointtxtbx.Text = ""
        Screens.Answer("OK", messages)
        ' With the max points field emptied, the submit is refused with a message and the meet
        ' count stays at 2.
        Submit(screen, "Senior-3", "1", False)
        Assert.Contains("need the max points", messages.Last())
        Assert.Equal(2, Meets().Length)
        ' The field is set back to 8 so the edit below is not refused for the same reason.
        screen.Maxpointtxtbx.Text = "8"

        ' Editing Junior-1 into the current meet clears the mark on Senior-2.
        ClickCell(screen, screen.DataGridView1, "DataGridView1_CellClick", 0, 1)
        ' Row 0 was clicked, so this submit changes Junior-1 rather than adding a meet, which is
        ' why the count below is still 2.
        Submit(screen, "Junior-1", "3", True)
        Dim saved = Meets()
        Assert.Equal(2, saved.Length)
        Dim junior = saved.Single(Function(meet) meet.MeetNumber = "Junior-1")
        Assert.Equal("YES", junior.Currentmeet)
        Assert.Equal(3, junior.NumberofRings)
        Assert.Equal("Junior", junior.TypeofMeet)
        Assert.Equal("4", junior.DistrictNumber)
        ' The mark taken from Senior-2 becomes an empty string, not a "NO" value.
        Assert.Equal("", saved.Single(Function(meet) meet.MeetNumber = "Senior-2").Currentmeet)
        ' The program's own current meet is refreshed too, not just the stored rows.
        Assert.Equal("Junior-1", DistrictTracker.currentmeet.MeetNumber)
        screen.Close()
    End Sub

    <Fact>
    Public Sub OnlyAMeetWithNoPointsIsDeleted()
        insertmeetschedule(New schedule With {.MeetNumber = "Junior-3", .TypeofMeet = "Junior", .Currentmeet = "YES"})
        insertmeetschedule(New schedule With {.MeetNumber = "Junior-4", .TypeofMeet = "Junior"})
        schedulesqlcalls.insertmeetrider(NewRider("Junior-4", "12", "Avery", "Junior", "3"))
        ' Only element (1,1,1) is set, and the same three indices go to insertclasspoints; each
        ' per-entry array has 46 slots, indices 0 to 45.
        Dim card(20, 3, 4) As scoring
        card(1, 1, 1) = New scoring With {.MeetNumber = "Junior-3", .RiderNumber = New String(45) {}, .entryplace = New String(45) {}, .entrytied = New String(45) {},
            .entrypoints = New String(45) {}, .entrytime = New String(45) {}, .entrypenalty = New String(45) {}, .entrytotaltime = New String(45) {}}
        schedulesqlcalls.insertclasspoints(card, 1, 1, 1, "Junior-3")
        Dim screen As New MeetSchedule
        screen.Show()
        Dim messages As New List(Of String)
        Screens.Answer("OK", messages)
        ' Row 0 is Junior-3, which has class points, so Delete is refused and a single "already
        ' scored" message is shown.
        ClickCell(screen, screen.DataGridView1, "DataGridView1_CellClick", 0, 1)
        screen.Deletebtn.PerformClick()
        Assert.Contains("already scored", messages.Single())
        ' Row 1 is Junior-4, which has a rider but no points, so it is deleted and its meet riders
        ' go with it.
        ClickCell(screen, screen.DataGridView1, "DataGridView1_CellClick", 1, 1)
        screen.Deletebtn.PerformClick()
        Assert.Equal({"Junior-3"}, Meets().Select(Function(meet) meet.MeetNumber))
        Dim count As Integer
        sqlcallsadmin.gettblmeetriderscount("Junior-4", count)
        Assert.Equal(0, count)
        screen.Close()
    End Sub

    <Fact>
    Public Sub ARowClickLoadsTheClickedMeetWithItsMaxPointsBeforeTheSelectionMoves()
        insertmeetschedule(New schedule With {.MeetNumber = "Junior-1", .TypeofMeet = "Junior", .NumberofRings = 2, .MaxpointsForFirst = 8})
        insertmeetschedule(New schedule With {.MeetNumber = "Senior-1", .TypeofMeet = "Senior", .NumberofRings = 3, .MaxpointsForFirst = 6})
        Dim screen As New MeetSchedule
        screen.Show()
        ' Mono raises CellClick before it moves the selection: row 0 is still the selected one.
        screen.DataGridView1.Rows(0).Selected = True
        ' The handler is raised directly for column 1, row 1 while row 0 stays selected, so the
        ' assert proves it reads the clicked row's index and not the selection.
        Raise(screen, "DataGridView1_CellClick", New DataGridViewCellEventArgs(1, 1))
        ' The tuple compares element by element, so the combo boxes must hold the string items "3"
        ' and "6".
        Assert.Equal(("Senior-1", "3", "6"), (screen.ComboBox3.SelectedItem, screen.ComboBox2.SelectedItem, screen.Maxpointtxtbx.Text))
        screen.Close()
    End Sub

    <Fact>
    Public Sub DistrictNumberChangedInItsDialogIsKeptAndTakenByNewMeets()
        Dim screen As New MeetSchedule
        screen.Show()
        ' The handler is registered before the button press that opens the dialog, so it can fill
        ' in "9" and press OK once the dialog appears.
        OnNextForm("DistrictNumberDialog", Sub(dialog)
                                                  CType(dialog, DistrictNumberDialog).TextBox1.Text = "9"
                                                  CType(dialog, DistrictNumberDialog).OK_Button.PerformClick()
                                              End Sub)
        screen.ChangeDistrictbtn.PerformClick()
        ' The new number must land in three places: the shared field, the Default settings and the
        ' screen's text box.
        Assert.Equal("9", DistrictTracker.DistrictNumber)
        Assert.Equal("9", Global.DistrictTracker.My.MySettings.Default.DistrictNumber)
        Assert.Equal("9", screen.TextBox2.Text)
        Submit(screen, "Senior-5", "2", True)
        ' A meet submitted after the change is stored with district "9".
        Assert.Equal("9", Meets().Single().DistrictNumber)
        screen.Close()
    End Sub

    <Fact>
    Public Sub ClearOneMeetRemovesTheMeetAndTheBanner()
        insertmeetschedule(New schedule With {.MeetNumber = "Junior-3", .TypeofMeet = "Junior", .Currentmeet = "YES", .MeetDate = "3/14/2027"})
        insertmeetschedule(New schedule With {.MeetNumber = "Junior-4", .TypeofMeet = "Junior", .MeetDate = "3/21/2027"})
        schedulesqlcalls.insertmeetrider(NewRider("Junior-3", "12", "Avery", "Junior", "3"))
        ' The current meet is loaded before Administration is shown so that its banner already
        ' names Junior-3.
        DistrictTracker.loadcurrentmeet()
        Dim admin = Global.DistrictTracker.My.MyProject.Forms.Administration
        admin.Show()
        Assert.Contains("Junior-3", admin.TextBox2.Text)
        OnNextForm("ClearOneMeet", Sub(dialog)
                                       Dim clear = CType(dialog, ClearOneMeet)
                                       ClickCell(clear, clear.DataGridView1, "DataGridView1_CellClick", 0, 1)
                                       ' The arrow keys move the selection; the meet clicked and asked about goes.
                                       clear.DataGridView1.ClearSelection()
                                       ' Row 1 is selected after row 0 was clicked; the asserts
                                       ' expect Junior-3, the clicked row, to be the meet that is
                                       ' removed.
                                       clear.DataGridView1.Rows(1).Selected = True
                                       ' "Yes" is queued for the confirmation raised by OK.
                                       Screens.Answer("Yes")
                                       clear.OK_Button.PerformClick()
                                   End Sub)
        admin.ClearOneMeetbtn.PerformClick()
        Assert.Equal({"Junior-4"}, Meets().Select(Function(meet) meet.MeetNumber))
        Dim count As Integer
        sqlcallsadmin.gettblmeetriderscount("Junior-3", count)
        Assert.Equal(0, count)
        ' Removing the current meet sends both banners back to the prompt to set one up.
        Assert.Contains("set up a current Meet", admin.TextBox2.Text)
        Assert.Contains("set up a current Meet", Global.DistrictTracker.My.MyProject.Forms.DistrictTracker.TextBox1.Text)
        admin.Close()
    End Sub

    <Fact>
    Public Sub HorsesAreAddedEditedAndLookedUp()
        sqlcallsadmin.AddTeam("Smith-Jones Farm", "3", "A", "4")
        Dim rider As New rider With {.FirstName = "Ann", .LastName = "Avery", .RiderNumber = "12", .TeamCode = "3", .Grade = "Junior"}
        sqlcallsadmin.addarider(rider)
        ' Rider 13 is added by changing the number on the object that was already added as 12, so
        ' both riders share team 3.
        rider.RiderNumber = "13"
        sqlcallsadmin.addarider(rider)
        Dim admin = Global.DistrictTracker.My.MyProject.Forms.Administration
        admin.Show()
        OnNextForm("AddHorse", Sub(dialog)
                                   Dim horse = CType(dialog, AddHorse)
                                   horse.TextBox1.Text = "Comet"
                                   horse.TextBox2.Text = "C-100"
                                   horse.ListBox1.SelectedIndex = 0
                                   Screens.Answer("No")
                                   horse.OK_Button.PerformClick()
                               End Sub)
        admin.AddHorsebtn.PerformClick()
        Assert.Equal(1, admin.HorseGrid.Rows.Count)
        ' Column 2 of the horse grid shows the team as "code - name".
        Assert.Equal("3 - Smith-Jones Farm", admin.HorseGrid.Rows(0).Cells(2).Value)

        admin.HorseGrid.Rows(0).Selected = True
        OnNextForm("AddHorse", Sub(dialog)
                                   Dim horse = CType(dialog, AddHorse)
                                   ' List index 1 is rider 13, which is why the saved horse below
                                   ' carries rider number 13.
                                   horse.ListBox1.SelectedIndex = 1
                                   horse.TextBox2.Text = "C-101"
                                   Screens.Answer("No")
                                   horse.OK_Button.PerformClick()
                               End Sub)
        admin.EditHorsebtn.PerformClick()
        Dim saved As New horse
        ' Horses are looked up by a key of rider number and horse name, joined by a comma.
        sqlcallsadmin.getonehorse("13,Comet", saved)
        Assert.Equal(("13", "3", "Smith-Jones Farm", "C-101"), (saved.RiderNumber, saved.Teamcode, saved.Teamname, saved.Registration))

        admin.HorseGrid.Rows(0).Selected = True
        Dim shown As String = ""
        OnNextForm("AddHorse", Sub(dialog)
                                   Dim horse = CType(dialog, AddHorse)
                                   shown = horse.TextBox1.Text & "|" & horse.TextBox2.Text & "|" & horse.ListBox1.SelectedItem
                                   horse.OK_Button.PerformClick()
                               End Sub)
        admin.LookupHorsebtn.PerformClick()
        ' The rider list entry reads rider number, last name, team name and team code, each
        ' separated by " - ".
        Assert.Equal("Comet|C-101|13 - Avery - Smith-Jones Farm - 3", shown)
        ' Add after a Lookup opens an empty Add dialog, not the one looked at.
        OnNextForm("AddHorse", Sub(dialog)
                                   shown = dialog.Text & "|" & CType(dialog, AddHorse).TextBox1.Text
                                   CType(dialog, AddHorse).Cancel_Button.PerformClick()
                               End Sub)
        admin.AddHorsebtn.PerformClick()
        ' The dialog title begins with a space, and an empty TextBox1 shows the Lookup's values
        ' were not carried over.
        Assert.Equal(" Add a Horse|", shown)

        ' Rider 12's own Comet is left alone when rider 13's is edited.
        sqlcallsadmin.addahorse(New horse With {.RiderNumber = "12", .Teamcode = "3", .Teamname = "Smith-Jones Farm", .Name = "Comet", .Registration = "C-200"})
        sqlcallsadmin.addahorse(New horse With {.RiderNumber = "99", .Teamcode = "3", .Teamname = "Smith-Jones Farm", .Name = "Dash", .Registration = "D-1"})
        admin.loadhorses()
        ' Two horses are named Comet; the edit must touch only the one whose rider number matches.
        EditHorse(admin, "13", "Comet", "C-102")
        sqlcallsadmin.getonehorse("12,Comet", saved)
        Assert.Equal("C-200", saved.Registration)
        sqlcallsadmin.getonehorse("13,Comet", saved)
        Assert.Equal("C-102", saved.Registration)
        ' A horse whose rider is not in the list is saved with the rider it has.
        Dim messages As New List(Of String)
        Screens.Answer("OK", messages)
        ' Rider 99 was never added, so the edit shows one message yet still saves the new
        ' registration under rider 99.
        EditHorse(admin, "99", "Dash", "D-2")
        Assert.Contains("Rider Number is not available", messages.Single())
        sqlcallsadmin.getonehorse("99,Dash", saved)
        Assert.Equal(("99", "D-2"), (saved.RiderNumber, saved.Registration))
        admin.Close()
    End Sub

    ''' <summary>Picks a horse in Administration's list and saves a new registration through Edit.</summary>
    Private Sub EditHorse(ByVal admin As Administration, ByVal rider As String, ByVal name As String, ByVal registration As String)
        ' The selection is cleared first so that only the matched row is selected when Edit reads
        ' it.
        admin.HorseGrid.ClearSelection()
        ' Single throws unless exactly one row matches both rider number and horse name, and And
        ' evaluates both comparisons on every row.
        admin.HorseGrid.Rows.Cast(Of DataGridViewRow).Single(Function(row) CStr(row.Cells(0).Value) = rider And CStr(row.Cells(1).Value) = name).Selected = True
        OnNextForm("AddHorse", Sub(dialog)
                                   CType(dialog, AddHorse).TextBox2.Text = registration
                                   Screens.Answer("No")
                                   CType(dialog, AddHorse).OK_Button.PerformClick()
                               End Sub)
        admin.EditHorsebtn.PerformClick()
    End Sub
End Class
