' Fills the rider and team grids on the A to D ring tabs for the current meet, after settling
' which riders are available and which ring each team is in. Data moves from MeetRiders into a
' distinct MeetTeams list, picks up rings from teamringassignment, becomes per-team slot data in
' the shared teamavail and teamentryslots arrays, and then becomes one grid row per shown rider
' and one per team. Clicks on a rider grid pass that ring's rider grid, team grid and partner list
' to shared helpers and record the clicked row and tab. The next fill reselects that tab.
Imports DistrictTracker.Districtglobals
Imports DistrictTracker.DatagridviewboxOnDesktop

Partial Public Class SeniorMultiDivisionMultiRing
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds every grid row for the form from the global meet arrays. The grids are only appended
    ''' to: nothing here clears them, so rows already present stay and new rows follow them. The
    ''' steps must run in this order. Rings must be copied into MeetTeams before createsavailablity
    ''' builds teamavail. Rider rows need teamavail for each rider's slot lookup. Team rows need
    ''' teamentryslots after refreshsclasses and getsteamslots have been called with it.
    ''' </summary>
    Public Sub loadoldmultidatagriddata()
        Dim rowcnt As Integer
        Dim teamcnt As Integer

        ' Passed to getsteamslots for each shown team and subtracted from that team's teammaxslots
        ' in the team row's remaining-slots column. It is not reset between teams.
        Dim teamslotsavailable As Integer

        ' Serves as the index into teamringassignment while rings are copied, and later as the
        ' index over MeetRiders while rider rows are built.
        Dim greaterridercnt As Integer
        Dim rowregcdcounter As Integer
        Dim teamcounter As Integer

        ' Passed to utilities.getsslotsavailable with each shown rider, and written into that
        ' rider's row right after the pairing partner.
        Dim ridernumbername As String
        ' divisionresult holds the answer to the ring-assignment question. It is preset to Ignore
        ' and then set to Yes or No before it is tested.
        Dim msgboxresults, divisionresult As MsgBoxResult
        ' Ends True only when the ring scan found a team with a ring and riders, and met no team
        ' that has riders but no ring.
        Dim ringsassigned As Boolean


        ' The availability question is asked only while dontrider is False. Both branches set it
        ' True, so later calls skip the question until something resets the flag.
        If dontrider = False Then
            ' Only No opens RiderAvailable. Yes and Cancel both go to the Else branch, which
            ' clears every rider's notavailable mark so that all riders can be shown.
            msgboxresults = MsgBox("Are all riders on the teams available for the meet?", MsgBoxStyle.YesNoCancel, "Rider Availability")
            If msgboxresults = MsgBoxResult.No Then
                ' RiderAvailable is shown modally, so the fill resumes only after it closes. Rider
                ' rows below leave out any rider whose notavailable is "X".
                RiderAvailable.ShowDialog()
                dontrider = True
            Else
                ' A blank notavailable passes the "X" test in the rider loop, so every rider with
                ' a number and a known ring gets a row.
                For rowcnt = 0 To UBound(MeetRiders)
                    MeetRiders(rowcnt).notavailable = ""
                Next
                dontrider = True
            End If
        End If


        ' Builds the distinct team list from riders in array order. The first rider with a blank
        ' teamcode ends the scan, so riders after that gap are not looked at here. For each rider,
        ' the inner search takes the first blank MeetTeams slot, or stops at an existing entry
        ' with the same code, so each code is stored once.
        For rowcnt = 0 To UBound(MeetRiders)
            If MeetRiders(rowcnt).teamcode <> "" Then
                ' The rider's teamname, teamdivision and District fields are passed to these
                ' lookups. A new team entry below copies teamname and teamdivision from this
                ' rider.
                getteamname(MeetRiders(rowcnt).teamcode, MeetRiders(rowcnt).teamname)
                getteamdivision(MeetRiders(rowcnt).teamcode, MeetRiders(rowcnt).teamdivision, MeetRiders(rowcnt).District)
                For teamcnt = 0 To UBound(MeetTeams)
                    ' Entries are filled from index 0 upward with no gaps, so the first blank
                    ' teamcode is the first free slot and the search can stop there.
                    If MeetTeams(teamcnt).teamcode = "" Then
                        ' A new team entry takes its code, division and name from the first rider
                        ' seen for that team. Later riders of the same team leave the entry
                        ' unchanged.
                        MeetTeams(teamcnt).teamcode = MeetRiders(rowcnt).teamcode
                        MeetTeams(teamcnt).teamdivision = MeetRiders(rowcnt).teamdivision
                        MeetTeams(teamcnt).teamname = MeetRiders(rowcnt).teamname
                        Exit For
                    Else
                        If MeetTeams(teamcnt).teamcode = MeetRiders(rowcnt).teamcode Then
                            'teamcode already in the list 
                            Exit For
                        End If
                    End If
                Next

                ' Grows MeetTeams when the search ended on its last slot or ran past it, keeping
                ' spare blank slots for later teams. Example: with UBound 4 and the team written
                ' at index 4, teamcnt is 4. Since 4 > 3, the array is resized to indices 0 to 14
                ' and the existing entries are kept.
                If teamcnt > UBound(MeetTeams) - 1 Then
                    ReDim Preserve MeetTeams(teamcnt + 10)
                End If
            Else
                ' at the first blank cell 
                Exit For
            End If

        Next
        ' Reopens the tab recorded by the last rider-grid click handler, so after a refill the
        ' user stays on the same ring.
        TabControl1.SelectedTab = tabcontrolselected

        ' The ring-assignment form is offered only when dontask is False and the first entry read
        ' back for this meet has a blank ring.
        If dontask = False Then
            getteamrings(currentmeet.MeetNumber, teamringassignment)
            'if ring assignments not there bring up the ring assignment form
            If teamringassignment(0).ring = "" Then
                RingAssignment.ShowDialog()
                ' ringresult is read from the RingAssignment form after it closes. Only Cancel
                ' stops the fill; any other result continues with the assignments re-read below.
                If RingAssignment.ringresult = Windows.Forms.DialogResult.Cancel Then

                    ' The form closes, and Exit Sub follows at once, so nothing below touches the
                    ' grids. It is not disposed here: this runs while the form loads, and a form
                    ' disposed then cannot be shown.
                    Call Me.Close()
                    Exit Sub
                End If

            End If
        End If
        'at this point I will have all the ring assignments for the teams and all the riders available.
        'need to populate the teams available with teams
        getteamrings(currentmeet.MeetNumber, teamringassignment)

        ' ringsassigned starts False, so a meet where no team meets either test in the scan below
        ' also counts as unassigned.
        ringsassigned = False
        divisionresult = MsgBoxResult.Ignore
        ' Copies each team's ring from the first teamringassignment entry with the same teamcode.
        ' A team with no matching entry keeps whatever ring it already held. The assignments used
        ' are the ones re-read just above, after the dialog could have changed them.
        For teamcnt = 0 To UBound(MeetTeams)
            If MeetTeams(teamcnt).teamcode <> "" Or MeetTeams(teamcnt).teamcode IsNot Nothing Then
                For greaterridercnt = 0 To UBound(teamringassignment)
                    If MeetTeams(teamcnt).teamcode = teamringassignment(greaterridercnt).teamcode Then
                        MeetTeams(teamcnt).ring = teamringassignment(greaterridercnt).ring
                        Exit For
                    End If
                Next
            End If
        Next

        ' teamavail is sized to match MeetTeams, one entry per team slot, before
        ' createsavailablity fills it. ReDim without Preserve discards any entries left from an
        ' earlier fill.
        ReDim teamavail(UBound(MeetTeams))
        ' createsavailablity receives the team and rider arrays, teamavail, teamentryslots and
        ' sclasses. The teamavail entries are later matched to riders and teams by teamcode, not
        ' by position.
        createsavailablity(MeetTeams, MeetRiders, teamavail, teamentryslots, sclasses)

        'the classes and the number of slots for each class is populated 
        'in the teamavail variable at this point I want to get the divisionranges so I can define the slotsavailable for each ridercell
        createsslotsdivision(teamavail)

        ' ringsassigned turns True for a team that has a ring and available riders. A team with
        ' riders available but no ring stops the scan with it False. A blank ring is not
        ' converted to a number.
        For rowcnt = 0 To UBound(MeetTeams)
            If MeetTeams(rowcnt).teamcode <> "" And MeetTeams(rowcnt).teamcode IsNot Nothing Then
                ' And does not short-circuit and has the same precedence as AndAlso, so
                ' numberridersavailable goes through CInt for every team that reaches this test. A
                ' value that cannot convert throws here, before the Try below.
                If Trim(MeetTeams(rowcnt).ring) <> "" AndAlso CInt(MeetTeams(rowcnt).ring) <> 0 And CInt(MeetTeams(rowcnt).numberridersavailable) > 0 Then
                    ringsassigned = True
                ElseIf (Trim(MeetTeams(rowcnt).ring) = "" OrElse CInt(MeetTeams(rowcnt).ring) = 0) And CInt(MeetTeams(rowcnt).numberridersavailable) > 0 Then
                    'if the ring is not assigned and riders are then force the ring to be displayed 
                    ringsassigned = False
                    Exit For
                End If
            End If

        Next
        ' With more than one ring, the user is asked whenever the scan did not end True. Example:
        ' a two-ring meet where a team has riders but ring 0 leaves ringsassigned False, so the
        ' question is shown. With one ring, the question is skipped.
        If currentmeet.NumberofRings > 1 And Not ringsassigned Then
            divisionresult = MsgBox("All the teams do not have ring assignments do you want to fix?", MsgBoxStyle.YesNo, "Ring Assignments")
        Else
            ' A single-ring meet, or one whose scan ended True, takes this branch and keeps the
            ' rings already copied into MeetTeams.
            divisionresult = MsgBoxResult.No
        End If
        If divisionresult = MsgBoxResult.Yes Then
            RingAssignment.ShowDialog()
            ' The form is shown again for as long as it closes with DialogResult No. It must close
            ' with any other result for the fill to go on.
            Do While RingAssignment.DialogResult = Windows.Forms.DialogResult.No
                RingAssignment.ShowDialog()
            Loop
        End If


        ' Any exception from here down ends the fill with a message, and rows already added stay
        ' in the grids.
        Try
            ' Every rider passes through this loop, shown or not. Rows are added only for riders
            ' who have a number and no "X" in notavailable.
            For greaterridercnt = 0 To UBound(MeetRiders)
                If MeetRiders(greaterridercnt).pairingpartner <> "" And MeetRiders(greaterridercnt).pairingpartner <> "0" Then
                    ' Column 17 follows pairingpartner: "X" when a partner is stored, blank
                    ' otherwise ("0" is no partner). Every rider is reset here, including riders
                    ' who are not shown.
                    MeetRiders(greaterridercnt).classes(17) = "X"
                Else
                    ' Both a blank partner and "0" give an empty column 17.
                    MeetRiders(greaterridercnt).classes(17) = ""
                End If
                ' getridersname is called only for riders with a number. It is passed the rider's
                ' lastname and grade fields, and lastname is the first value in the rider row.
                If MeetRiders(greaterridercnt).ridernumber = "" Then
                Else
                    getridersname(MeetRiders(greaterridercnt).ridernumber, MeetRiders(greaterridercnt).lastname, MeetRiders(greaterridercnt).grade)
                End If
                If MeetRiders(greaterridercnt).ridernumber <> "" And MeetRiders(greaterridercnt).notavailable <> "X" Then

                    ' Finds the rider's team in teamavail by teamcode and passes that entry,
                    ' ridernumbername and the rider to getsslotsavailable. A shown rider's
                    ' teamcode must be present in teamavail. If it is not, teamcnt ends one past
                    ' the last index, the teamavail reads below throw, and the Catch reports the
                    ' error.
                    For teamcnt = 0 To UBound(teamavail)
                        If MeetRiders(greaterridercnt).teamcode = teamavail(teamcnt).teamcode Then
                            utilities.getsslotsavailable(teamavail(teamcnt), ridernumbername, MeetRiders(greaterridercnt))
                            Exit For
                        End If
                    Next
                    ' A stored "0" partner shows as blank in the partner column. Column 17 was
                    ' already set blank for it above.
                    If MeetRiders(greaterridercnt).pairingpartner = "0" Then MeetRiders(greaterridercnt).pairingpartner = ""
                    ' When the rider's team has one rider or none available, column 17 shows "n/a"
                    ' instead of the "X" or blank set above.
                    If teamavail(teamcnt).ridersavailable <= 1 Then
                        MeetRiders(greaterridercnt).classes(17) = "n/a"
                    End If

                    ' classring(1) chooses the tab: values 1 to 4 go to the A to D grids, and any
                    ' other value leaves the rider out of every grid. Standard meets list classes
                    ' 1 to 17 in order. Any other StandardOrModified value swaps classes 2 and 3
                    ' in the second and third class columns.
                    If MeetRiders(greaterridercnt).classring(1) = 1 Then
                        If currentmeet.StandardOrModified = "Standard" Then
                            ' Values are positional and must match the grid's column order: name,
                            ' number, classes 1 to 17, partner, ridernumbername, the team's
                            ' ridermaxslots, and teamcode, for 23 in all.
                            ADivisionRiders.Rows.Add(MeetRiders(greaterridercnt).lastname,
                                                                      MeetRiders(greaterridercnt).ridernumber,
                                                                      MeetRiders(greaterridercnt).classes(1),
                                                                      MeetRiders(greaterridercnt).classes(2),
                                                                      MeetRiders(greaterridercnt).classes(3),
                                                                      MeetRiders(greaterridercnt).classes(4),
                                                                      MeetRiders(greaterridercnt).classes(5),
                                                                      MeetRiders(greaterridercnt).classes(6),
                                                                      MeetRiders(greaterridercnt).classes(7),
                                                                      MeetRiders(greaterridercnt).classes(8),
                                                                      MeetRiders(greaterridercnt).classes(9),
                                                                      MeetRiders(greaterridercnt).classes(10),
                                                                      MeetRiders(greaterridercnt).classes(11),
                                                                      MeetRiders(greaterridercnt).classes(12),
                                                                      MeetRiders(greaterridercnt).classes(13),
                                                                      MeetRiders(greaterridercnt).classes(14),
                                                                      MeetRiders(greaterridercnt).classes(15),
                                                                      MeetRiders(greaterridercnt).classes(16),
                                                                      MeetRiders(greaterridercnt).classes(17),
                                                                      MeetRiders(greaterridercnt).pairingpartner,
                                                                      ridernumbername,
                                                                      teamavail(teamcnt).ridermaxslots,
                                                                      MeetRiders(greaterridercnt).teamcode)
                        Else
                            ' Modified layout: classes(3) comes before classes(2). All other
                            ' positions match the Standard row.
                            ADivisionRiders.Rows.Add(MeetRiders(greaterridercnt).lastname,
                                                                      MeetRiders(greaterridercnt).ridernumber,
                                                                      MeetRiders(greaterridercnt).classes(1),
                                                                      MeetRiders(greaterridercnt).classes(3),
                                                                      MeetRiders(greaterridercnt).classes(2),
                                                                      MeetRiders(greaterridercnt).classes(4),
                                                                      MeetRiders(greaterridercnt).classes(5),
                                                                      MeetRiders(greaterridercnt).classes(6),
                                                                      MeetRiders(greaterridercnt).classes(7),
                                                                      MeetRiders(greaterridercnt).classes(8),
                                                                      MeetRiders(greaterridercnt).classes(9),
                                                                      MeetRiders(greaterridercnt).classes(10),
                                                                      MeetRiders(greaterridercnt).classes(11),
                                                                      MeetRiders(greaterridercnt).classes(12),
                                                                      MeetRiders(greaterridercnt).classes(13),
                                                                      MeetRiders(greaterridercnt).classes(14),
                                                                      MeetRiders(greaterridercnt).classes(15),
                                                                      MeetRiders(greaterridercnt).classes(16),
                                                                      MeetRiders(greaterridercnt).classes(17),
                                                                      MeetRiders(greaterridercnt).pairingpartner,
                                                                      ridernumbername,
                                                                      teamavail(teamcnt).ridermaxslots,
                                                                      MeetRiders(greaterridercnt).teamcode)

                        End If
                        ' Clearing the selection after each add keeps the new row from showing as
                        ' selected.
                        ADivisionRiders.ClearSelection()

                    ElseIf MeetRiders(greaterridercnt).classring(1) = 2 Then
                        If currentmeet.StandardOrModified = "Standard" Then
                            ' Same 23 values in the same order as the A grid's Standard row.
                            BDivisionRiders.Rows.Add(MeetRiders(greaterridercnt).lastname,
                                                                      MeetRiders(greaterridercnt).ridernumber,
                                                                      MeetRiders(greaterridercnt).classes(1),
                                                                      MeetRiders(greaterridercnt).classes(2),
                                                                      MeetRiders(greaterridercnt).classes(3),
                                                                      MeetRiders(greaterridercnt).classes(4),
                                                                      MeetRiders(greaterridercnt).classes(5),
                                                                      MeetRiders(greaterridercnt).classes(6),
                                                                      MeetRiders(greaterridercnt).classes(7),
                                                                      MeetRiders(greaterridercnt).classes(8),
                                                                      MeetRiders(greaterridercnt).classes(9),
                                                                      MeetRiders(greaterridercnt).classes(10),
                                                                      MeetRiders(greaterridercnt).classes(11),
                                                                      MeetRiders(greaterridercnt).classes(12),
                                                                      MeetRiders(greaterridercnt).classes(13),
                                                                      MeetRiders(greaterridercnt).classes(14),
                                                                      MeetRiders(greaterridercnt).classes(15),
                                                                      MeetRiders(greaterridercnt).classes(16),
                                                                      MeetRiders(greaterridercnt).classes(17),
                                                                      MeetRiders(greaterridercnt).pairingpartner,
                                                                      ridernumbername,
                                                                      teamavail(teamcnt).ridermaxslots,
                                                                      MeetRiders(greaterridercnt).teamcode)
                        Else
                            ' Same swap of classes 2 and 3 as the A grid's modified row.
                            BDivisionRiders.Rows.Add(MeetRiders(greaterridercnt).lastname,
                                                                      MeetRiders(greaterridercnt).ridernumber,
                                                                      MeetRiders(greaterridercnt).classes(1),
                                                                      MeetRiders(greaterridercnt).classes(3),
                                                                      MeetRiders(greaterridercnt).classes(2),
                                                                      MeetRiders(greaterridercnt).classes(4),
                                                                      MeetRiders(greaterridercnt).classes(5),
                                                                      MeetRiders(greaterridercnt).classes(6),
                                                                      MeetRiders(greaterridercnt).classes(7),
                                                                      MeetRiders(greaterridercnt).classes(8),
                                                                      MeetRiders(greaterridercnt).classes(9),
                                                                      MeetRiders(greaterridercnt).classes(10),
                                                                      MeetRiders(greaterridercnt).classes(11),
                                                                      MeetRiders(greaterridercnt).classes(12),
                                                                      MeetRiders(greaterridercnt).classes(13),
                                                                      MeetRiders(greaterridercnt).classes(14),
                                                                      MeetRiders(greaterridercnt).classes(15),
                                                                      MeetRiders(greaterridercnt).classes(16),
                                                                      MeetRiders(greaterridercnt).classes(17),
                                                                      MeetRiders(greaterridercnt).pairingpartner,
                                                                      ridernumbername,
                                                                      teamavail(teamcnt).ridermaxslots,
                                                                      MeetRiders(greaterridercnt).teamcode)

                        End If
                        BDivisionRiders.ClearSelection()

                    ElseIf MeetRiders(greaterridercnt).classring(1) = 3 Then
                        If currentmeet.StandardOrModified = "Standard" Then
                            ' Same 23 values in the same order as the A grid's Standard row.
                            CDivisionRiders.Rows.Add(MeetRiders(greaterridercnt).lastname,
                                                                      MeetRiders(greaterridercnt).ridernumber,
                                                                      MeetRiders(greaterridercnt).classes(1),
                                                                      MeetRiders(greaterridercnt).classes(2),
                                                                      MeetRiders(greaterridercnt).classes(3),
                                                                      MeetRiders(greaterridercnt).classes(4),
                                                                      MeetRiders(greaterridercnt).classes(5),
                                                                      MeetRiders(greaterridercnt).classes(6),
                                                                      MeetRiders(greaterridercnt).classes(7),
                                                                      MeetRiders(greaterridercnt).classes(8),
                                                                      MeetRiders(greaterridercnt).classes(9),
                                                                      MeetRiders(greaterridercnt).classes(10),
                                                                      MeetRiders(greaterridercnt).classes(11),
                                                                      MeetRiders(greaterridercnt).classes(12),
                                                                      MeetRiders(greaterridercnt).classes(13),
                                                                      MeetRiders(greaterridercnt).classes(14),
                                                                      MeetRiders(greaterridercnt).classes(15),
                                                                      MeetRiders(greaterridercnt).classes(16),
                                                                      MeetRiders(greaterridercnt).classes(17),
                                                                      MeetRiders(greaterridercnt).pairingpartner,
                                                                      ridernumbername,
                                                                      teamavail(teamcnt).ridermaxslots,
                                                                      MeetRiders(greaterridercnt).teamcode)
                        Else
                            ' Same swap of classes 2 and 3 as the A grid's modified row.
                            CDivisionRiders.Rows.Add(MeetRiders(greaterridercnt).lastname,
                                                                      MeetRiders(greaterridercnt).ridernumber,
                                                                      MeetRiders(greaterridercnt).classes(1),
                                                                      MeetRiders(greaterridercnt).classes(3),
                                                                      MeetRiders(greaterridercnt).classes(2),
                                                                      MeetRiders(greaterridercnt).classes(4),
                                                                      MeetRiders(greaterridercnt).classes(5),
                                                                      MeetRiders(greaterridercnt).classes(6),
                                                                      MeetRiders(greaterridercnt).classes(7),
                                                                      MeetRiders(greaterridercnt).classes(8),
                                                                      MeetRiders(greaterridercnt).classes(9),
                                                                      MeetRiders(greaterridercnt).classes(10),
                                                                      MeetRiders(greaterridercnt).classes(11),
                                                                      MeetRiders(greaterridercnt).classes(12),
                                                                      MeetRiders(greaterridercnt).classes(13),
                                                                      MeetRiders(greaterridercnt).classes(14),
                                                                      MeetRiders(greaterridercnt).classes(15),
                                                                      MeetRiders(greaterridercnt).classes(16),
                                                                      MeetRiders(greaterridercnt).classes(17),
                                                                      MeetRiders(greaterridercnt).pairingpartner,
                                                                      ridernumbername,
                                                                      teamavail(teamcnt).ridermaxslots,
                                                                      MeetRiders(greaterridercnt).teamcode)

                        End If
                        CDivisionRiders.ClearSelection()

                    ElseIf MeetRiders(greaterridercnt).classring(1) = 4 Then
                        If currentmeet.StandardOrModified = "Standard" Then
                            ' Same 23 values in the same order as the A grid's Standard row.
                            DDivisionRiders.Rows.Add(MeetRiders(greaterridercnt).lastname,
                                                                      MeetRiders(greaterridercnt).ridernumber,
                                                                      MeetRiders(greaterridercnt).classes(1),
                                                                      MeetRiders(greaterridercnt).classes(2),
                                                                      MeetRiders(greaterridercnt).classes(3),
                                                                      MeetRiders(greaterridercnt).classes(4),
                                                                      MeetRiders(greaterridercnt).classes(5),
                                                                      MeetRiders(greaterridercnt).classes(6),
                                                                      MeetRiders(greaterridercnt).classes(7),
                                                                      MeetRiders(greaterridercnt).classes(8),
                                                                      MeetRiders(greaterridercnt).classes(9),
                                                                      MeetRiders(greaterridercnt).classes(10),
                                                                      MeetRiders(greaterridercnt).classes(11),
                                                                      MeetRiders(greaterridercnt).classes(12),
                                                                      MeetRiders(greaterridercnt).classes(13),
                                                                      MeetRiders(greaterridercnt).classes(14),
                                                                      MeetRiders(greaterridercnt).classes(15),
                                                                      MeetRiders(greaterridercnt).classes(16),
                                                                      MeetRiders(greaterridercnt).classes(17),
                                                                      MeetRiders(greaterridercnt).pairingpartner,
                                                                      ridernumbername,
                                                                      teamavail(teamcnt).ridermaxslots,
                                                                      MeetRiders(greaterridercnt).teamcode)
                        Else
                            ' Same swap of classes 2 and 3 as the A grid's modified row.
                            DDivisionRiders.Rows.Add(MeetRiders(greaterridercnt).lastname,
                                                                      MeetRiders(greaterridercnt).ridernumber,
                                                                      MeetRiders(greaterridercnt).classes(1),
                                                                      MeetRiders(greaterridercnt).classes(3),
                                                                      MeetRiders(greaterridercnt).classes(2),
                                                                      MeetRiders(greaterridercnt).classes(4),
                                                                      MeetRiders(greaterridercnt).classes(5),
                                                                      MeetRiders(greaterridercnt).classes(6),
                                                                      MeetRiders(greaterridercnt).classes(7),
                                                                      MeetRiders(greaterridercnt).classes(8),
                                                                      MeetRiders(greaterridercnt).classes(9),
                                                                      MeetRiders(greaterridercnt).classes(10),
                                                                      MeetRiders(greaterridercnt).classes(11),
                                                                      MeetRiders(greaterridercnt).classes(12),
                                                                      MeetRiders(greaterridercnt).classes(13),
                                                                      MeetRiders(greaterridercnt).classes(14),
                                                                      MeetRiders(greaterridercnt).classes(15),
                                                                      MeetRiders(greaterridercnt).classes(16),
                                                                      MeetRiders(greaterridercnt).classes(17),
                                                                      MeetRiders(greaterridercnt).pairingpartner,
                                                                      ridernumbername,
                                                                      teamavail(teamcnt).ridermaxslots,
                                                                      MeetRiders(greaterridercnt).teamcode)

                        End If
                        DDivisionRiders.ClearSelection()

                    End If
                End If

            Next
            'do the teams populate the teamentry variable and the listofteams view
            refreshsclasses(MeetTeams, sclasses, teamentryslots)

            ' Adds one row per team to the grid for its ring. And binds tighter than OrElse, so a
            ' team with a nonblank name passes without the ring test. The test ring <> 0 is
            ' reached only when the name is blank.
            For rowregcdcounter = 0 To UBound(MeetTeams)
                If MeetTeams(rowregcdcounter).teamname <> "" OrElse MeetTeams(rowregcdcounter).teamname IsNot Nothing And MeetTeams(rowregcdcounter).ring <> 0 Then
                    For teamcnt = 0 To UBound(teamavail)
                        If MeetTeams(rowregcdcounter).teamcode = teamavail(teamcnt).teamcode Then
                            ' getsteamslots is called only when the team has a teamavail entry. It
                            ' receives the team code, all riders and teamentryslots, and
                            ' teamslotsavailable is then subtracted from teammaxslots in the row.
                            getsteamslots(MeetTeams(rowregcdcounter).teamcode, MeetRiders, teamentryslots, teamslotsavailable)
                            Exit For
                        End If
                    Next
                    ' Locates the team's teamentryslots entry by code. A team with no entry leaves
                    ' teamcounter one past the end, and building the row below then throws into
                    ' the Catch.
                    For teamcounter = 0 To UBound(teamentryslots)
                        If teamentryslots(teamcounter).teamcode = MeetTeams(rowregcdcounter).teamcode Then
                            Exit For
                        End If
                    Next

                    ' The team grid is chosen by the ring string "1" to "4", while rider rows were
                    ' chosen by classring(1). A team whose ring holds any other value gets no row.
                    If MeetTeams(rowregcdcounter).ring = "1" Then
                        ' There are 22 positional values: name, the fixed label Avail,
                        ' teamslotsavail 0 to 16, remaining slots, teamcode, and division.
                        ' Remaining slots is CDbl of teamavail's teammaxslots minus
                        ' teamslotsavailable, using the teamcnt left by the search above. For
                        ' example, teammaxslots "20" with teamslotsavailable 6 shows 14.
                        ADivisionTeams.Rows.Add(MeetTeams(rowregcdcounter).teamname,
                                                                "Avail",
                                                                teamentryslots(teamcounter).teamslotsavail(0),
                                                                teamentryslots(teamcounter).teamslotsavail(1),
                                                                teamentryslots(teamcounter).teamslotsavail(2),
                                                                teamentryslots(teamcounter).teamslotsavail(3),
                                                                teamentryslots(teamcounter).teamslotsavail(4),
                                                                teamentryslots(teamcounter).teamslotsavail(5),
                                                                teamentryslots(teamcounter).teamslotsavail(6),
                                                                teamentryslots(teamcounter).teamslotsavail(7),
                                                                teamentryslots(teamcounter).teamslotsavail(8),
                                                                teamentryslots(teamcounter).teamslotsavail(9),
                                                                teamentryslots(teamcounter).teamslotsavail(10),
                                                                teamentryslots(teamcounter).teamslotsavail(11),
                                                                teamentryslots(teamcounter).teamslotsavail(12),
                                                                teamentryslots(teamcounter).teamslotsavail(13),
                                                                teamentryslots(teamcounter).teamslotsavail(14),
                                                                teamentryslots(teamcounter).teamslotsavail(15),
                                                                teamentryslots(teamcounter).teamslotsavail(16),
                                                                CDbl(teamavail(teamcnt).teammaxslots) - teamslotsavailable,
                                                                teamentryslots(teamcounter).teamcode,
                                                                MeetTeams(rowregcdcounter).teamdivision)
                        ADivisionTeams.ClearSelection()
                    ElseIf MeetTeams(rowregcdcounter).ring = "2" Then
                        ' Same 22 values in the same order as the A team row.
                        BDivisionTeams.Rows.Add(MeetTeams(rowregcdcounter).teamname,
                                                                "Avail",
                                                                teamentryslots(teamcounter).teamslotsavail(0),
                                                                teamentryslots(teamcounter).teamslotsavail(1),
                                                                teamentryslots(teamcounter).teamslotsavail(2),
                                                                teamentryslots(teamcounter).teamslotsavail(3),
                                                                teamentryslots(teamcounter).teamslotsavail(4),
                                                                teamentryslots(teamcounter).teamslotsavail(5),
                                                                teamentryslots(teamcounter).teamslotsavail(6),
                                                                teamentryslots(teamcounter).teamslotsavail(7),
                                                                teamentryslots(teamcounter).teamslotsavail(8),
                                                                teamentryslots(teamcounter).teamslotsavail(9),
                                                                teamentryslots(teamcounter).teamslotsavail(10),
                                                                teamentryslots(teamcounter).teamslotsavail(11),
                                                                teamentryslots(teamcounter).teamslotsavail(12),
                                                                teamentryslots(teamcounter).teamslotsavail(13),
                                                                teamentryslots(teamcounter).teamslotsavail(14),
                                                                teamentryslots(teamcounter).teamslotsavail(15),
                                                                teamentryslots(teamcounter).teamslotsavail(16),
                                                                CDbl(teamavail(teamcnt).teammaxslots) - teamslotsavailable,
                                                                teamentryslots(teamcounter).teamcode,
                                                                MeetTeams(rowregcdcounter).teamdivision)
                        BDivisionTeams.ClearSelection()
                    ElseIf MeetTeams(rowregcdcounter).ring = "3" Then
                        ' Same 22 values in the same order as the A team row.
                        CDivisionTeams.Rows.Add(MeetTeams(rowregcdcounter).teamname,
                                                                "Avail",
                                                                teamentryslots(teamcounter).teamslotsavail(0),
                                                                teamentryslots(teamcounter).teamslotsavail(1),
                                                                teamentryslots(teamcounter).teamslotsavail(2),
                                                                teamentryslots(teamcounter).teamslotsavail(3),
                                                                teamentryslots(teamcounter).teamslotsavail(4),
                                                                teamentryslots(teamcounter).teamslotsavail(5),
                                                                teamentryslots(teamcounter).teamslotsavail(6),
                                                                teamentryslots(teamcounter).teamslotsavail(7),
                                                                teamentryslots(teamcounter).teamslotsavail(8),
                                                                teamentryslots(teamcounter).teamslotsavail(9),
                                                                teamentryslots(teamcounter).teamslotsavail(10),
                                                                teamentryslots(teamcounter).teamslotsavail(11),
                                                                teamentryslots(teamcounter).teamslotsavail(12),
                                                                teamentryslots(teamcounter).teamslotsavail(13),
                                                                teamentryslots(teamcounter).teamslotsavail(14),
                                                                teamentryslots(teamcounter).teamslotsavail(15),
                                                                teamentryslots(teamcounter).teamslotsavail(16),
                                                                CDbl(teamavail(teamcnt).teammaxslots) - teamslotsavailable,
                                                                teamentryslots(teamcounter).teamcode,
                                                                MeetTeams(rowregcdcounter).teamdivision)

                        CDivisionTeams.ClearSelection()
                    ElseIf MeetTeams(rowregcdcounter).ring = "4" Then
                        ' Same 22 values in the same order as the A team row.
                        DDivisionTeams.Rows.Add(MeetTeams(rowregcdcounter).teamname,
                                                                "Avail",
                                                                teamentryslots(teamcounter).teamslotsavail(0),
                                                                teamentryslots(teamcounter).teamslotsavail(1),
                                                                teamentryslots(teamcounter).teamslotsavail(2),
                                                                teamentryslots(teamcounter).teamslotsavail(3),
                                                                teamentryslots(teamcounter).teamslotsavail(4),
                                                                teamentryslots(teamcounter).teamslotsavail(5),
                                                                teamentryslots(teamcounter).teamslotsavail(6),
                                                                teamentryslots(teamcounter).teamslotsavail(7),
                                                                teamentryslots(teamcounter).teamslotsavail(8),
                                                                teamentryslots(teamcounter).teamslotsavail(9),
                                                                teamentryslots(teamcounter).teamslotsavail(10),
                                                                teamentryslots(teamcounter).teamslotsavail(11),
                                                                teamentryslots(teamcounter).teamslotsavail(12),
                                                                teamentryslots(teamcounter).teamslotsavail(13),
                                                                teamentryslots(teamcounter).teamslotsavail(14),
                                                                teamentryslots(teamcounter).teamslotsavail(15),
                                                                teamentryslots(teamcounter).teamslotsavail(16),
                                                                CDbl(teamavail(teamcnt).teammaxslots) - teamslotsavailable,
                                                                teamentryslots(teamcounter).teamcode,
                                                                MeetTeams(rowregcdcounter).teamdivision)

                        DDivisionTeams.ClearSelection()
                    End If

                End If

            Next

        Catch ex As Exception
            ' The message carries the exception text. The sub then returns normally, keeping
            ' whatever rows were already added.
            MsgBox("The riders and teams could not all be shown: " & ex.Message, MsgBoxStyle.Critical, "Scheduling")
        End Try



    End Sub

    ''' <summary>
    ''' Passes the A rider grid, its team grid and its partner list to sridercellclick, then stores
    ''' the clicked row and TabPage1. currentrow is updated after the helper runs, so during that
    ''' call it still holds the row from the previous click.
    ''' </summary>
    Private Sub ADivisionRiders_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ADivisionRiders.CellContentClick
        sridercellclick(ADivisionRiders, ADivisionTeams, APartnerlst, e)
        currentrow = e.RowIndex
        tabcontrolselected = TabPage1
    End Sub
    ''' <summary>
    ''' Same steps as the A handler, using the B grids, the B partner list and TabPage2.
    ''' </summary>
    Private Sub BDivisionRiders_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles BDivisionRiders.CellContentClick
        sridercellclick(BDivisionRiders, BDivisionTeams, BPartnerlst, e)
        currentrow = e.RowIndex
        tabcontrolselected = TabPage2
    End Sub
    ''' <summary>
    ''' Same steps as the A handler, using the C grids, the C partner list and TabPage3.
    ''' </summary>
    Private Sub CDivisionRiders_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles CDivisionRiders.CellContentClick
        sridercellclick(CDivisionRiders, CDivisionTeams, CPartnerlst, e)
        currentrow = e.RowIndex
        tabcontrolselected = TabPage3
    End Sub
    ''' <summary>
    ''' Same steps as the A handler, using the D grids, the D partner list and TabPage4.
    ''' </summary>
    Private Sub DDivisionRiders_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DDivisionRiders.CellContentClick
        sridercellclick(DDivisionRiders, DDivisionTeams, DPartnerlst, e)
        currentrow = e.RowIndex
        tabcontrolselected = TabPage4
    End Sub
    ''' <summary>
    ''' Selects the first item whose text starts with classring; ListBox.FindString matches without
    ''' regard to case. When nothing matches, FindString returns -1 and item 0 is selected instead,
    ''' so the list needs at least one item or SetSelected throws.
    ''' </summary>
    Public Sub findlist(ByRef classlst As ListBox, ByVal classring As String)
        Dim query As Int32

        query = classlst.FindString(classring)
        If query = -1 Then
            classlst.SetSelected(0, True)
        Else
            classlst.SetSelected(query, True)
        End If
    End Sub
    ''' <summary>
    ''' Shared, so one copy serves every instance of the form. It is redimensioned on each fill to
    ''' one entry per MeetTeams slot, and matched to riders and teams by teamcode.
    ''' </summary>
    Public Shared teamavail() As sclassglobals.teamavailable
    ''' <summary>
    ''' Shared per-team entry data, passed to createsavailablity, refreshsclasses and getsteamslots.
    ''' Team rows look up their entry by teamcode, and its teamslotsavail values 0 to 16 fill the
    ''' row's slot columns.
    ''' </summary>
    Public Shared teamentryslots() As sclassglobals.teamentrys
    ''' <summary>
    ''' Forwards the selection change to PartnerlstwasSelected with the A rider grid, team grid and
    ''' partner list, passing the event args through unchanged.
    ''' </summary>
    Private Sub APartnerlst_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles APartnerlst.SelectedIndexChanged
        PartnerlstwasSelected(ADivisionRiders, ADivisionTeams, APartnerlst, e)
    End Sub
    ''' <summary>
    ''' Same forwarding as the A handler, using the B grids and the B partner list.
    ''' </summary>
    Private Sub BPartnerlst_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles BPartnerlst.SelectedIndexChanged
        PartnerlstwasSelected(BDivisionRiders, BDivisionTeams, BPartnerlst, e)
    End Sub
    ''' <summary>
    ''' Same forwarding as the A handler, using the C grids and the C partner list.
    ''' </summary>
    Private Sub CPartnerlst_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CPartnerlst.SelectedIndexChanged
        PartnerlstwasSelected(CDivisionRiders, CDivisionTeams, CPartnerlst, e)
    End Sub
End Class
