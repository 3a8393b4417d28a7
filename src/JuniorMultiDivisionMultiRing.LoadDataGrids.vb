' Fills the four division tabs of this multi-ring form with rider rows and team rows, one grid
' pair per ring or division value 1 to 4. Each load first settles which riders are available and
' which ring each team has, asking the user when that is unclear, and closes the form on Cancel.
' It then collects the teams from MeetRiders into MeetTeams and copies rings from
' teamringassignment. It builds the shared teamavail and teamentryslots arrays, adds rider rows,
' recalculates the team class slots and adds team rows. The cell-click and list handlers forward
' to shared routines, and they record the row and tab used by the next load.
Partial Public Class JuniorMultiDivisionMultiRing
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One entry per MeetTeams slot, re-dimensioned on every load to MeetTeams' upper bound. Rider
    ''' and team rows read their maximum-slot figures from it by matching teamcode.
    ''' </summary>
    Public Shared teamavail() As jclassglobals.teamavailable
    ''' <summary>
    ''' Per-team entry slot counts that are filled by the creation and refresh routines. The team
    ''' loop reads columns 0 to 17 of the matching entry into each team row.
    ''' </summary>
    Public Shared teamentryslots() As jclassglobals.teamentrys

#Region "LoadDataGrids"
    ''' <summary>
    ''' Runs in fixed order: availability prompt, team collection, ring lookup, ring copy,
    ''' availability build, ring check, rider rows, slot refresh, team rows. Each step reads arrays
    ''' that an earlier step filled, so reordering them changes what the grids show.
    ''' </summary>
    Sub loadoldmultidatagriddata()
        Dim ridernumber1 As Integer
        Dim teamnumber As Integer
        Dim teamslotnumb As Integer = 0
        Dim tempnotavailablestring As String = ""
        Dim team1slots As Integer
        Dim msgresult As MsgBoxResult
        Dim availableall As Boolean
        'was the rider availlist completed or still at the default all are available for the meet this will make sure that it is completed
        If dontrider = False Then
            ' Three outcomes: No opens the availability dialog, Cancel closes the form, Yes marks
            ' every rider available. The prompt runs only while dontrider is False.
            msgresult = MsgBox("Are all riders on the teams available for the meet?", MsgBoxStyle.YesNoCancel, "Rider Availability")
            If msgresult = MsgBoxResult.No Then
                RiderAvailable.ShowDialog()
                dontrider = True
            ElseIf msgresult = MsgBoxResult.Cancel Then
                ' Leaving here means no team is collected and no grid row is added.
                Me.Close()
                Exit Sub
            Else
                ' An empty notavailable value lets each rider pass the "X" test in the row loop,
                ' so every rider with a number gets a row.
                Dim myridercount As Integer = UBound(MeetRiders)
                ridernumber1 = 0
                For ridernumber1 = 0 To myridercount
                    MeetRiders(ridernumber1).notavailable = ""
                Next
                ' This method only sets the flag and never clears it, so later loads skip the
                ' prompt.
                dontrider = True
            End If
        End If
        'load the teams from the Meet Class to the team array
        Dim meetridercount As Integer = UBound(MeetRiders)
        ' The scan stops at the first rider with a blank teamcode (Exit For below). Riders after
        ' that point add no team, although the row loop later still visits them.
        ridernumber1 = 0
        For ridernumber1 = 0 To meetridercount
            If MeetRiders(ridernumber1).teamcode <> "" Then
                ' Name, division and district are looked up for every rider, including riders
                ' whose team was already found through an earlier rider.
                sqlcallsadmin.getteamname(MeetRiders(ridernumber1).teamcode, MeetRiders(ridernumber1).teamname)
                sqlcallsadmin.getteamdivision(MeetRiders(ridernumber1).teamcode, MeetRiders(ridernumber1).teamdivision, MeetRiders(ridernumber1).District)
                Dim meetteamcount As Integer = UBound(MeetTeams)
                teamnumber = 0
                ' The first blank slot takes a new team, and a slot with the same code ends the
                ' search, so each teamcode is stored once, in order of first appearance.
                Do Until teamnumber > meetteamcount
                    If MeetTeams(teamnumber).teamcode = "" Then
                        MeetTeams(teamnumber).teamcode = MeetRiders(ridernumber1).teamcode
                        MeetTeams(teamnumber).teamdivision = MeetRiders(ridernumber1).teamdivision
                        MeetTeams(teamnumber).teamname = MeetRiders(ridernumber1).teamname
                        Exit Do
                    ElseIf MeetTeams(teamnumber).teamcode = MeetRiders(ridernumber1).teamcode Then
                        Exit Do
                    End If
                    teamnumber = teamnumber + 1
                Loop
                ' Example: with UBound 5, a team stored at index 5 gives 5 > 4, and MeetTeams
                ' grows to UBound 15. The next new team then has a blank slot.
                If teamnumber > UBound(MeetTeams) - 1 Then
                    ReDim Preserve MeetTeams(teamnumber + 10)
                End If
            Else
                ' Assumes riders with teams come before riders without one.
                Exit For
            End If
        Next
        ' tabcontrolselected is set by the rider-grid click handlers, so a reload returns to the
        ' tab last clicked.
        TabControl1.SelectedTab = tabcontrolselected
        ''start ring assignments
        If dontask = False Then
            ' Ring assignments are fetched only while dontask is False. The dialog opens only when
            ' the first fetched entry has a blank ring, which is taken to mean nothing was
            ' assigned.
            schedulesqlcalls.getteamrings(currentmeet.MeetNumber, teamringassignment)
            If teamringassignment(0).ring = "" Then
                RingAssignment.ShowDialog()
                ' Cancel closes the form before any rows are added. It is not disposed here: this
                ' runs while the form loads, and a form disposed then cannot be shown.
                If RingAssignment.ringresult = DialogResult.Cancel Then
                    Me.Close()
                    Exit Sub
                End If
            End If
        End If
        ' Ends True only if at least one team with available riders has a ring and none before the
        ' first unassigned one lacks it. It stays False when no team has available riders.
        availableall = False
        msgresult = MsgBoxResult.Ignore
        ''works through the Meetteam array for teamcodes watches for changes
        ''also add the ring designation from the teamringassignment array
        Dim meetteamcount2 As Integer = UBound(MeetTeams)
        teamnumber = 0
        Dim teamringcount As Integer
        ' Each team takes the ring of the first teamringassignment entry with the same code. A
        ' team with no entry keeps whatever ring it already had.
        For teamnumber = 0 To meetteamcount2
            If MeetTeams(teamnumber).teamcode <> "" Or MeetTeams(teamnumber).teamcode IsNot Nothing Then
                teamringcount = UBound(teamringassignment)
                teamslotnumb = 0
                For teamslotnumb = 0 To teamringcount
                    If MeetTeams(teamnumber).teamcode = teamringassignment(teamslotnumb).teamcode Then
                        MeetTeams(teamnumber).ring = teamringassignment(teamslotnumb).ring
                        Exit For
                    End If
                Next
            End If
        Next
        ' ReDim without Preserve discards the previous load's entries. The helpers below start
        ' from empty entries sized to MeetTeams.
        ReDim teamavail(UBound(MeetTeams))
        ' Runs after the ring copy, so MeetTeams passes its rings in with it.
        createjavailablity(MeetTeams, MeetRiders, teamavail, teamentryslots, jclasses)
        createjslotsdivision(teamavail)
        ''check for teams that do not have the Rings assigned.

        Dim meetteamcount1 As Integer = UBound(MeetTeams)
        teamnumber = 0
        ' Example: team A has ring "1" and 3 riders, so the flag becomes True. Team B has ring ""
        ' and 2 riders, so the flag becomes False and the scan stops. A team with no ring and 0
        ' riders changes nothing.
        Do Until teamnumber > meetteamcount1
            ' A blank ring is not converted to a number; a team with no riders available does not
            ' need a ring.
            If MeetTeams(teamnumber).teamcode <> "" And MeetTeams(teamnumber).teamcode IsNot Nothing Then
                If Trim(MeetTeams(teamnumber).ring) <> "" AndAlso MeetTeams(teamnumber).ring <> 0 And MeetTeams(teamnumber).numberridersavailable > 0 Then
                    availableall = True
                ElseIf (Trim(MeetTeams(teamnumber).ring) = "" OrElse MeetTeams(teamnumber).ring = 0) And MeetTeams(teamnumber).numberridersavailable > 0 Then
                    availableall = False
                    Exit Do
                End If
            End If
            teamnumber = teamnumber + 1
        Loop
        ' With one ring a missing assignment is not asked about, and msgresult is forced to No.
        If currentmeet.NumberofRings > 1 And availableall = False Then
            msgresult = MsgBox("All the teams do not have ring assignments do you want to fix?", MsgBoxStyle.YesNo, "Ring Assignments")
        Else
            msgresult = MsgBoxResult.No
        End If

        ' The dialog reopens for as long as it closes with No. Any other result ends the loop.
        If msgresult = MsgBoxResult.Yes Then
            RingAssignment.ShowDialog()
            Do Until RingAssignment.DialogResult <> DialogResult.No
                RingAssignment.ShowDialog()
            Loop
        End If
        ' Any exception ends filling with a message; rows added before it stay in the grids.
        Try
            Dim meetlines As Integer
            ridernumber1 = 0
            meetlines = UBound(MeetRiders)
            ' Unlike the team scan, this loop visits every rider to the array's end, including
            ' riders after a blank teamcode.
            Do Until ridernumber1 > meetlines
                ' A partner of "0" is no partner, so it gets no "X"; it is cleared below only for
                ' riders who get a row.
                If MeetRiders(ridernumber1).pairingpartner <> "" And MeetRiders(ridernumber1).pairingpartner <> "0" Then
                    MeetRiders(ridernumber1).classes(18) = "X"
                Else
                    MeetRiders(ridernumber1).classes(18) = ""
                End If
                ' Riders with no number or marked "X" get no row. Their classes(18) and
                ' pairing-partner values are still set above.
                If MeetRiders(ridernumber1).ridernumber <> "" And MeetRiders(ridernumber1).notavailable <> "X" Then
                    sqlcallsadmin.getridersname(MeetRiders(ridernumber1).ridernumber, MeetRiders(ridernumber1).lastname, MeetRiders(ridernumber1).grade)
                    teamnumber = 0
                    Dim teamslotcount As Integer = UBound(teamavail)
                    ' Requires the rider's teamcode to be in teamavail. With no match, teamnumber
                    ' ends one past the end, and the teamavail index below throws into the Catch,
                    ' which ends all filling.
                    Do Until teamnumber > teamslotcount
                        If MeetRiders(ridernumber1).teamcode = teamavail(teamnumber).teamcode Then
                            getjslotsavailable(teamavail(teamnumber), tempnotavailablestring, MeetRiders(ridernumber1))
                            Exit Do
                        End If
                        teamnumber = teamnumber + 1
                    Loop
                    If MeetRiders(ridernumber1).pairingpartner = "0" Then  'remove the zero from the Pairing Partner
                        MeetRiders(ridernumber1).pairingpartner = ""
                    End If
                    ' "n/a" replaces the "X" or blank set above whenever the team has at most one
                    ' rider available.
                    If teamavail(teamnumber).ridersavailable <= 1 Then
                        MeetRiders(ridernumber1).classes(18) = "n/a"
                    End If
                    ' classring(1) from 1 to 4 picks grid A to D. Any other value adds no row for
                    ' this rider.
                    If MeetRiders(ridernumber1).classring(1) = 1 Then
                        If currentmeet.StandardOrModified = "Standard" Then
                            ' Columns: name, rider number, classes 1 to 18, partner, the
                            ' not-available text from getjslotsavailable, the team's rider max
                            ' slots and teamcode.
                            Me.ADivisionRiders.Rows.Add(MeetRiders(ridernumber1).lastname, MeetRiders(ridernumber1).ridernumber, MeetRiders(ridernumber1).classes(1), MeetRiders(ridernumber1).classes(2), MeetRiders(ridernumber1).classes(3), MeetRiders(ridernumber1).classes(4), MeetRiders(ridernumber1).classes(5), MeetRiders(ridernumber1).classes(6), MeetRiders(ridernumber1).classes(7), MeetRiders(ridernumber1).classes(8), MeetRiders(ridernumber1).classes(9), MeetRiders(ridernumber1).classes(10), MeetRiders(ridernumber1).classes(11), MeetRiders(ridernumber1).classes(12), MeetRiders(ridernumber1).classes(13), MeetRiders(ridernumber1).classes(14), MeetRiders(ridernumber1).classes(15), MeetRiders(ridernumber1).classes(16), MeetRiders(ridernumber1).classes(17), MeetRiders(ridernumber1).classes(18), MeetRiders(ridernumber1).pairingpartner, tempnotavailablestring, teamavail(teamnumber).ridermaxslots, MeetRiders(ridernumber1).teamcode)
                        Else
                            ' For meets that are not "Standard", classes(3) goes in the second
                            ' class column and classes(2) in the third. The other columns keep the
                            ' Standard order.
                            Me.ADivisionRiders.Rows.Add(MeetRiders(ridernumber1).lastname, MeetRiders(ridernumber1).ridernumber, MeetRiders(ridernumber1).classes(1), MeetRiders(ridernumber1).classes(3), MeetRiders(ridernumber1).classes(2), MeetRiders(ridernumber1).classes(4), MeetRiders(ridernumber1).classes(5), MeetRiders(ridernumber1).classes(6), MeetRiders(ridernumber1).classes(7), MeetRiders(ridernumber1).classes(8), MeetRiders(ridernumber1).classes(9), MeetRiders(ridernumber1).classes(10), MeetRiders(ridernumber1).classes(11), MeetRiders(ridernumber1).classes(12), MeetRiders(ridernumber1).classes(13), MeetRiders(ridernumber1).classes(14), MeetRiders(ridernumber1).classes(15), MeetRiders(ridernumber1).classes(16), MeetRiders(ridernumber1).classes(17), MeetRiders(ridernumber1).classes(18), MeetRiders(ridernumber1).pairingpartner, tempnotavailablestring, teamavail(teamnumber).ridermaxslots, MeetRiders(ridernumber1).teamcode)
                        End If
                        ' Clears the selection that adding a row can leave, so no row looks picked
                        ' after the load.
                        ADivisionRiders.ClearSelection()
                    ElseIf MeetRiders(ridernumber1).classring(1) = 2 Then
                        If currentmeet.StandardOrModified = "Standard" Then
                            Me.BDivisionRiders.Rows.Add(MeetRiders(ridernumber1).lastname, MeetRiders(ridernumber1).ridernumber, MeetRiders(ridernumber1).classes(1), MeetRiders(ridernumber1).classes(2), MeetRiders(ridernumber1).classes(3), MeetRiders(ridernumber1).classes(4), MeetRiders(ridernumber1).classes(5), MeetRiders(ridernumber1).classes(6), MeetRiders(ridernumber1).classes(7), MeetRiders(ridernumber1).classes(8), MeetRiders(ridernumber1).classes(9), MeetRiders(ridernumber1).classes(10), MeetRiders(ridernumber1).classes(11), MeetRiders(ridernumber1).classes(12), MeetRiders(ridernumber1).classes(13), MeetRiders(ridernumber1).classes(14), MeetRiders(ridernumber1).classes(15), MeetRiders(ridernumber1).classes(16), MeetRiders(ridernumber1).classes(17), MeetRiders(ridernumber1).classes(18), MeetRiders(ridernumber1).pairingpartner, tempnotavailablestring, teamavail(teamnumber).ridermaxslots, MeetRiders(ridernumber1).teamcode)
                        Else
                            Me.BDivisionRiders.Rows.Add(MeetRiders(ridernumber1).lastname, MeetRiders(ridernumber1).ridernumber, MeetRiders(ridernumber1).classes(1), MeetRiders(ridernumber1).classes(3), MeetRiders(ridernumber1).classes(2), MeetRiders(ridernumber1).classes(4), MeetRiders(ridernumber1).classes(5), MeetRiders(ridernumber1).classes(6), MeetRiders(ridernumber1).classes(7), MeetRiders(ridernumber1).classes(8), MeetRiders(ridernumber1).classes(9), MeetRiders(ridernumber1).classes(10), MeetRiders(ridernumber1).classes(11), MeetRiders(ridernumber1).classes(12), MeetRiders(ridernumber1).classes(13), MeetRiders(ridernumber1).classes(14), MeetRiders(ridernumber1).classes(15), MeetRiders(ridernumber1).classes(16), MeetRiders(ridernumber1).classes(17), MeetRiders(ridernumber1).classes(18), MeetRiders(ridernumber1).pairingpartner, tempnotavailablestring, teamavail(teamnumber).ridermaxslots, MeetRiders(ridernumber1).teamcode)
                        End If
                        BDivisionRiders.ClearSelection()
                    ElseIf MeetRiders(ridernumber1).classring(1) = 3 Then
                        If currentmeet.StandardOrModified = "Standard" Then
                            Me.CDivisionRiders.Rows.Add(MeetRiders(ridernumber1).lastname, MeetRiders(ridernumber1).ridernumber, MeetRiders(ridernumber1).classes(1), MeetRiders(ridernumber1).classes(2), MeetRiders(ridernumber1).classes(3), MeetRiders(ridernumber1).classes(4), MeetRiders(ridernumber1).classes(5), MeetRiders(ridernumber1).classes(6), MeetRiders(ridernumber1).classes(7), MeetRiders(ridernumber1).classes(8), MeetRiders(ridernumber1).classes(9), MeetRiders(ridernumber1).classes(10), MeetRiders(ridernumber1).classes(11), MeetRiders(ridernumber1).classes(12), MeetRiders(ridernumber1).classes(13), MeetRiders(ridernumber1).classes(14), MeetRiders(ridernumber1).classes(15), MeetRiders(ridernumber1).classes(16), MeetRiders(ridernumber1).classes(17), MeetRiders(ridernumber1).classes(18), MeetRiders(ridernumber1).pairingpartner, tempnotavailablestring, teamavail(teamnumber).ridermaxslots, MeetRiders(ridernumber1).teamcode)
                        Else
                            Me.CDivisionRiders.Rows.Add(MeetRiders(ridernumber1).lastname, MeetRiders(ridernumber1).ridernumber, MeetRiders(ridernumber1).classes(1), MeetRiders(ridernumber1).classes(3), MeetRiders(ridernumber1).classes(2), MeetRiders(ridernumber1).classes(4), MeetRiders(ridernumber1).classes(5), MeetRiders(ridernumber1).classes(6), MeetRiders(ridernumber1).classes(7), MeetRiders(ridernumber1).classes(8), MeetRiders(ridernumber1).classes(9), MeetRiders(ridernumber1).classes(10), MeetRiders(ridernumber1).classes(11), MeetRiders(ridernumber1).classes(12), MeetRiders(ridernumber1).classes(13), MeetRiders(ridernumber1).classes(14), MeetRiders(ridernumber1).classes(15), MeetRiders(ridernumber1).classes(16), MeetRiders(ridernumber1).classes(17), MeetRiders(ridernumber1).classes(18), MeetRiders(ridernumber1).pairingpartner, tempnotavailablestring, teamavail(teamnumber).ridermaxslots, MeetRiders(ridernumber1).teamcode)
                        End If
                        CDivisionRiders.ClearSelection()
                    ElseIf MeetRiders(ridernumber1).classring(1) = 4 Then
                        If currentmeet.StandardOrModified = "Standard" Then
                            Me.DDivisionRiders.Rows.Add(MeetRiders(ridernumber1).lastname, MeetRiders(ridernumber1).ridernumber, MeetRiders(ridernumber1).classes(1), MeetRiders(ridernumber1).classes(2), MeetRiders(ridernumber1).classes(3), MeetRiders(ridernumber1).classes(4), MeetRiders(ridernumber1).classes(5), MeetRiders(ridernumber1).classes(6), MeetRiders(ridernumber1).classes(7), MeetRiders(ridernumber1).classes(8), MeetRiders(ridernumber1).classes(9), MeetRiders(ridernumber1).classes(10), MeetRiders(ridernumber1).classes(11), MeetRiders(ridernumber1).classes(12), MeetRiders(ridernumber1).classes(13), MeetRiders(ridernumber1).classes(14), MeetRiders(ridernumber1).classes(15), MeetRiders(ridernumber1).classes(16), MeetRiders(ridernumber1).classes(17), MeetRiders(ridernumber1).classes(18), MeetRiders(ridernumber1).pairingpartner, tempnotavailablestring, teamavail(teamnumber).ridermaxslots, MeetRiders(ridernumber1).teamcode)
                        Else
                            Me.DDivisionRiders.Rows.Add(MeetRiders(ridernumber1).lastname, MeetRiders(ridernumber1).ridernumber, MeetRiders(ridernumber1).classes(1), MeetRiders(ridernumber1).classes(3), MeetRiders(ridernumber1).classes(2), MeetRiders(ridernumber1).classes(4), MeetRiders(ridernumber1).classes(5), MeetRiders(ridernumber1).classes(6), MeetRiders(ridernumber1).classes(7), MeetRiders(ridernumber1).classes(8), MeetRiders(ridernumber1).classes(9), MeetRiders(ridernumber1).classes(10), MeetRiders(ridernumber1).classes(11), MeetRiders(ridernumber1).classes(12), MeetRiders(ridernumber1).classes(13), MeetRiders(ridernumber1).classes(14), MeetRiders(ridernumber1).classes(15), MeetRiders(ridernumber1).classes(16), MeetRiders(ridernumber1).classes(17), MeetRiders(ridernumber1).classes(18), MeetRiders(ridernumber1).pairingpartner, tempnotavailablestring, teamavail(teamnumber).ridermaxslots, MeetRiders(ridernumber1).teamcode)
                        End If
                        DDivisionRiders.ClearSelection()
                    End If
                End If
                ridernumber1 = ridernumber1 + 1
            Loop
            ''recalc team class slots
            refreshjclasses(MeetTeams, jclasses, teamentryslots)

            ' Team rows are built only after refreshjclasses, so the slot counts shown include the
            ' rider entries loaded above.
            Dim meetteamcount As Integer = UBound(MeetTeams)
            teamnumber = 0
            Do Until teamnumber > meetteamcount
                If MeetTeams(teamnumber).teamname <> "" Or MeetTeams(teamnumber).teamname IsNot Nothing Then
                    Dim jteamavailtomaxcount As Integer = UBound(teamavail)
                    Dim jteamslot As Integer = 0
                    ' On a teamavail match, getjteamslots fills team1slots for this team. Without
                    ' a match, team1slots keeps the previous team's value and jteamslot ends one
                    ' past the end.
                    Do Until jteamslot > jteamavailtomaxcount
                        If MeetTeams(teamnumber).teamcode = teamavail(jteamslot).teamcode Then
                            getjteamslots(MeetTeams(teamnumber).teamcode, MeetRiders, teamentryslots, team1slots)
                            Exit Do
                        End If
                        jteamslot += 1
                    Loop
                    ''This will search the teamentryslots array for the teamcode
                    Dim teamentrycount As Integer = UBound(teamentryslots)
                    teamslotnumb = 0
                    ' Finds this team's teamentryslots index. With no match the index ends one
                    ' past the end, and reading it in a row below throws into the Catch.
                    Do Until teamslotnumb > teamentrycount
                        If teamentryslots(teamslotnumb).teamcode = MeetTeams(teamnumber).teamcode Then
                            Exit Do
                        End If
                        teamslotnumb = teamslotnumb + 1
                    Loop
                    ' Example: teammaxslots 20 and team1slots 7 show 13 in the remaining-slots
                    ' column. Ring 1 to 4 picks grid A to D, and any other ring adds no team row.
                    If MeetTeams(teamnumber).ring = CDbl("1") Then
                        Me.ADivisionTeams.Rows.Add(MeetTeams(teamnumber).teamname, "Avail", teamentryslots(teamslotnumb).teamslotsavail(0), teamentryslots(teamslotnumb).teamslotsavail(1), teamentryslots(teamslotnumb).teamslotsavail(2), teamentryslots(teamslotnumb).teamslotsavail(3), teamentryslots(teamslotnumb).teamslotsavail(4), teamentryslots(teamslotnumb).teamslotsavail(5), teamentryslots(teamslotnumb).teamslotsavail(6), teamentryslots(teamslotnumb).teamslotsavail(7), teamentryslots(teamslotnumb).teamslotsavail(8), teamentryslots(teamslotnumb).teamslotsavail(9), teamentryslots(teamslotnumb).teamslotsavail(10), teamentryslots(teamslotnumb).teamslotsavail(11), teamentryslots(teamslotnumb).teamslotsavail(12), teamentryslots(teamslotnumb).teamslotsavail(13), teamentryslots(teamslotnumb).teamslotsavail(14), teamentryslots(teamslotnumb).teamslotsavail(15), teamentryslots(teamslotnumb).teamslotsavail(16), teamentryslots(teamslotnumb).teamslotsavail(17), teamavail(jteamslot).teammaxslots - team1slots, teamentryslots(teamslotnumb).teamcode, MeetTeams(teamnumber).teamdivision)
                        ADivisionTeams.ClearSelection()
                    ElseIf MeetTeams(teamnumber).ring = CDbl("2") Then
                        Me.BDivisionTeams.Rows.Add(MeetTeams(teamnumber).teamname, "Avail", teamentryslots(teamslotnumb).teamslotsavail(0), teamentryslots(teamslotnumb).teamslotsavail(1), teamentryslots(teamslotnumb).teamslotsavail(2), teamentryslots(teamslotnumb).teamslotsavail(3), teamentryslots(teamslotnumb).teamslotsavail(4), teamentryslots(teamslotnumb).teamslotsavail(5), teamentryslots(teamslotnumb).teamslotsavail(6), teamentryslots(teamslotnumb).teamslotsavail(7), teamentryslots(teamslotnumb).teamslotsavail(8), teamentryslots(teamslotnumb).teamslotsavail(9), teamentryslots(teamslotnumb).teamslotsavail(10), teamentryslots(teamslotnumb).teamslotsavail(11), teamentryslots(teamslotnumb).teamslotsavail(12), teamentryslots(teamslotnumb).teamslotsavail(13), teamentryslots(teamslotnumb).teamslotsavail(14), teamentryslots(teamslotnumb).teamslotsavail(15), teamentryslots(teamslotnumb).teamslotsavail(16), teamentryslots(teamslotnumb).teamslotsavail(17), teamavail(jteamslot).teammaxslots - team1slots, teamentryslots(teamslotnumb).teamcode, MeetTeams(teamnumber).teamdivision)
                        BDivisionTeams.ClearSelection()
                    ElseIf MeetTeams(teamnumber).ring = CDbl("3") Then
                        Me.CDivisionTeams.Rows.Add(MeetTeams(teamnumber).teamname, "Avail", teamentryslots(teamslotnumb).teamslotsavail(0), teamentryslots(teamslotnumb).teamslotsavail(1), teamentryslots(teamslotnumb).teamslotsavail(2), teamentryslots(teamslotnumb).teamslotsavail(3), teamentryslots(teamslotnumb).teamslotsavail(4), teamentryslots(teamslotnumb).teamslotsavail(5), teamentryslots(teamslotnumb).teamslotsavail(6), teamentryslots(teamslotnumb).teamslotsavail(7), teamentryslots(teamslotnumb).teamslotsavail(8), teamentryslots(teamslotnumb).teamslotsavail(9), teamentryslots(teamslotnumb).teamslotsavail(10), teamentryslots(teamslotnumb).teamslotsavail(11), teamentryslots(teamslotnumb).teamslotsavail(12), teamentryslots(teamslotnumb).teamslotsavail(13), teamentryslots(teamslotnumb).teamslotsavail(14), teamentryslots(teamslotnumb).teamslotsavail(15), teamentryslots(teamslotnumb).teamslotsavail(16), teamentryslots(teamslotnumb).teamslotsavail(17), teamavail(jteamslot).teammaxslots - team1slots, teamentryslots(teamslotnumb).teamcode, MeetTeams(teamnumber).teamdivision)
                        CDivisionTeams.ClearSelection()
                    ElseIf MeetTeams(teamnumber).ring = CDbl("4") Then
                        Me.DDivisionTeams.Rows.Add(MeetTeams(teamnumber).teamname, "Avail", teamentryslots(teamslotnumb).teamslotsavail(0), teamentryslots(teamslotnumb).teamslotsavail(1), teamentryslots(teamslotnumb).teamslotsavail(2), teamentryslots(teamslotnumb).teamslotsavail(3), teamentryslots(teamslotnumb).teamslotsavail(4), teamentryslots(teamslotnumb).teamslotsavail(5), teamentryslots(teamslotnumb).teamslotsavail(6), teamentryslots(teamslotnumb).teamslotsavail(7), teamentryslots(teamslotnumb).teamslotsavail(8), teamentryslots(teamslotnumb).teamslotsavail(9), teamentryslots(teamslotnumb).teamslotsavail(10), teamentryslots(teamslotnumb).teamslotsavail(11), teamentryslots(teamslotnumb).teamslotsavail(12), teamentryslots(teamslotnumb).teamslotsavail(13), teamentryslots(teamslotnumb).teamslotsavail(14), teamentryslots(teamslotnumb).teamslotsavail(15), teamentryslots(teamslotnumb).teamslotsavail(16), teamentryslots(teamslotnumb).teamslotsavail(17), teamavail(jteamslot).teammaxslots - team1slots, teamentryslots(teamslotnumb).teamcode, MeetTeams(teamnumber).teamdivision)
                        DDivisionTeams.ClearSelection()
                    End If
                End If
                teamnumber = teamnumber + 1
            Loop

        Catch ex As Exception
            ' Rows added before the failure stay in the grids, and the steps after it do not run.
            MsgBox("The riders and teams could not all be shown: " & ex.Message, MsgBoxStyle.Critical, "Scheduling")
        End Try

    End Sub
#End Region
    ''' <summary>
    ''' Passes the A rider grid, its team grid and its partner list to the shared click routine.
    ''' </summary>
    Private Sub ADivisionRiders_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ADivisionRiders.CellContentClick
        jridercellclick(ADivisionRiders, ADivisionTeams, APartnerlst, e)
        ' currentrow is set after jridercellclick returns, so during that call it still holds the
        ' value from the previous click.
        currentrow = e.RowIndex
        ' Remembered so that the next load reselects this tab.
        tabcontrolselected = TabPage1
    End Sub
    ''' <summary>
    ''' Same as the A handler, for grid B and TabPage2.
    ''' </summary>
    Private Sub BDivisionRiders_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles BDivisionRiders.CellContentClick
        jridercellclick(BDivisionRiders, BDivisionTeams, BPartnerlst, e)
        currentrow = e.RowIndex
        tabcontrolselected = TabPage2
    End Sub

    ''' <summary>
    ''' Same as the A handler, for grid C and TabPage3.
    ''' </summary>
    Private Sub CDivisionRiders_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles CDivisionRiders.CellContentClick
        jridercellclick(CDivisionRiders, CDivisionTeams, CPartnerlst, e)
        currentrow = e.RowIndex
        tabcontrolselected = TabPage3
    End Sub
    ''' <summary>
    ''' Same as the A handler, for grid D and TabPage4.
    ''' </summary>
    Private Sub DDivisionRiders_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DDivisionRiders.CellContentClick
        jridercellclick(DDivisionRiders, DDivisionTeams, DPartnerlst, e)
        currentrow = e.RowIndex
        tabcontrolselected = TabPage4
    End Sub
    ''' <summary>
    ''' Selects the list item that matches classring, or the first item when none matches.
    ''' </summary>
    Public Sub findlist(ByRef classlst As ListBox, classring As String)
        Dim arraynumb As Integer = 0
        ' FindString matches the start of item text without regard to case and returns the first
        ' match. For example, "1" can select "10" if that item comes first.
        arraynumb = classlst.FindString(classring)
        ' With no match, item 0 is selected. An empty list has no item 0, so SetSelected throws.
        If arraynumb = -1 Then
            classlst.SetSelected(0, True)
        Else
            classlst.SetSelected(arraynumb, True)
        End If
    End Sub

#Region "Selected Indexchanged events for Pairing Partner Listboxes"


    ''' <summary>
    ''' Passes the A rider grid, team grid and partner list to the shared partner-selection routine.
    ''' </summary>
    Private Sub APartnerlst_SelectedIndexChanged(sender As Object, e As EventArgs) Handles APartnerlst.SelectedIndexChanged
        PartnerlstwasSelected(ADivisionRiders, ADivisionTeams, APartnerlst, e)
    End Sub

    ''' <summary>
    ''' Same as the A handler, for the B grids and list.
    ''' </summary>
    Private Sub BPartnerlst_SelectedIndexChanged(sender As Object, e As EventArgs) Handles BPartnerlst.SelectedIndexChanged
        PartnerlstwasSelected(BDivisionRiders, BDivisionTeams, BPartnerlst, e)
    End Sub
#End Region

End Class
