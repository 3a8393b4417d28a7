' Builds an entry sheet for one senior team: each available rider on that team gets a row in
' DataGridView1 with their class marks, and the team's remaining class slots go in DataGridView2.
' On load, the shared MeetTeams, MeetRiders and sclasses data are turned into per-team
' availability tables. Those tables are handed to SeniorMultiDivisionMultiRing, so the class-click
' handling checks the same limits. Picking from Partnerlst fills the partner cell of the row last
' clicked. Update writes every grid row back as a meet-rider record, reloads MeetRiders and
' rebuilds the class sheets.
Imports System.Data.SqlClient
Public Class SeniorOneTeam
    Public sglobals As New sclassglobals
    Dim currentrider As String
    Dim currentrow As Integer
    Dim currentriderteam As String
    Dim teamavail(UBound(MeetTeams)) As sclassglobals.teamavailable
    Dim teamentryslots(UBound(MeetTeams)) As sclassglobals.teamentrys

    Private Sub Senioroneteam_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim x As Integer = 0
        Dim i As Integer
        Dim j As Integer
        Dim classarray As String = ""
        Dim teamslot_avail(UBound(MeetTeams)) As sclassglobals.teamavailable
        Dim notavailable As Boolean
        Dim ridxcount As Integer


        initialall(DataGridView1, DataGridView2, Partnerlst)
        For i = 0 To UBound(teamentryslots)
            ' Each team's slot array gets indices 0 to 25; the DataGridView2 row reads only 0 to
            ' 16.
            ReDim teamentryslots(i).teamslotsavail(25)
        Next i
        loadsclasses(sclasses, DataGridView1, DataGridView2, class1pic, class2pic, class3pic, class4pic, class5pic, class6pic, class7pic, class8pic, class9pic, class10pic, class11pic, class12pic, class13pic, class14pic, class15pic, class16pic, class17pic)

        TextBox6.Text = Now
        TextBox4.Text = currentmeet.TypeofMeet & " Meet Number " & currentmeet.MeetNumber & "   Number of Rings available " & currentmeet.NumberofRings & " on " & currentmeet.MeetDate
        TextBox1.Text = singleteam(1)

        ' Fills teamslot_avail and teamentryslots for every team before any rider row is built, so
        ' getsslotsavailable and getsteamslots have figures to read.
        createsavailablity(MeetTeams, MeetRiders, teamslot_avail, teamentryslots, sclasses)
        createsslotsdivision(teamslot_avail)
        ' The class clicks check their limits in these tables.
        SeniorMultiDivisionMultiRing.teamavail = teamslot_avail
        SeniorMultiDivisionMultiRing.teamentryslots = teamentryslots

        For i = 0 To UBound(MeetRiders)
            ' classes(17) is the pairing column: "X" when the rider already has a partner, empty
            ' otherwise.
            If MeetRiders(i).pairingpartner <> "" Then
                MeetRiders(i).classes(17) = "X"
            Else
                MeetRiders(i).classes(17) = ""
            End If

            ' Riders with no number or marked "X" as not available get no row, so they cannot be
            ' edited here.
            If MeetRiders(i).ridernumber <> "" And MeetRiders(i).notavailable <> "X" Then
                If MeetRiders(i).teamcode = singleteam(0) Then
                    getridersname(MeetRiders(i).ridernumber, MeetRiders(i).lastname, MeetRiders(i).grade)
                    ' The Exit For leaves j on the rider's team entry; the lines below that read
                    ' teamslot_avail(j) rely on that index.
                    For j = 0 To UBound(teamslot_avail)
                        If MeetRiders(i).teamcode = teamslot_avail(j).teamcode Then
                            notavailable = getsslotsavailable(teamslot_avail(j), classarray, MeetRiders(i))
                            Exit For
                        End If
                    Next
                    ' A partner of "0" is shown as no partner.
                    If MeetRiders(i).pairingpartner = "0" Then
                        MeetRiders(i).pairingpartner = ""
                    End If
                    ' With one rider available or none, there is no one to pair with, so the
                    ' pairing column shows "n/a".
                    If teamslot_avail(j).ridersavailable <= 1 Then
                        MeetRiders(i).classes(17) = "n/a"
                    End If
                    ' Columns 2 to 18 hold classes(1) to classes(17), then come Partner, the class
                    ' array, the rider's max slots and the team code. For Modified meets,
                    ' classes(3) is shown in column 3 and classes(2) in column 4; updatemeetriders
                    ' swaps them back.
                    If currentmeet.StandardOrModified = "Standard" Then

                        DataGridView1.Rows.Add(MeetRiders(i).lastname, MeetRiders(i).ridernumber, MeetRiders(i).classes(1), MeetRiders(i).classes(2), MeetRiders(i).classes(3), MeetRiders(i).classes(4),
                                           MeetRiders(i).classes(5), MeetRiders(i).classes(6), MeetRiders(i).classes(7), MeetRiders(i).classes(8), MeetRiders(i).classes(9),
                                           MeetRiders(i).classes(10), MeetRiders(i).classes(11), MeetRiders(i).classes(12), MeetRiders(i).classes(13), MeetRiders(i).classes(14),
                                           MeetRiders(i).classes(15), MeetRiders(i).classes(16), MeetRiders(i).classes(17), MeetRiders(i).pairingpartner,
                                           classarray, teamslot_avail(j).ridermaxslots, MeetRiders(i).teamcode)
                    Else
                        DataGridView1.Rows.Add(MeetRiders(i).lastname, MeetRiders(i).ridernumber, MeetRiders(i).classes(1), MeetRiders(i).classes(3), MeetRiders(i).classes(2), MeetRiders(i).classes(4),
                                           MeetRiders(i).classes(5), MeetRiders(i).classes(6), MeetRiders(i).classes(7), MeetRiders(i).classes(8), MeetRiders(i).classes(9),
                                           MeetRiders(i).classes(10), MeetRiders(i).classes(11), MeetRiders(i).classes(12), MeetRiders(i).classes(13), MeetRiders(i).classes(14),
                                           MeetRiders(i).classes(15), MeetRiders(i).classes(16), MeetRiders(i).classes(17), MeetRiders(i).pairingpartner,
                                           classarray, teamslot_avail(j).ridermaxslots, MeetRiders(i).teamcode)
                    End If
                End If
            End If

        Next
        DataGridView1.ClearSelection()

        For i = 0 To UBound(MeetTeams)
            If MeetTeams(i).teamcode = singleteam(0) Then
                ' Runs only for the team in singleteam(0); the Exit For at the end of this block
                ' stops the search after that one team.
                refreshsclasses(MeetTeams, sclasses, teamentryslots)

                For j = 0 To UBound(teamslot_avail)
                    If MeetTeams(i).teamcode = teamslot_avail(j).teamcode Then
                        ' getsteamslots returns in ridxcount the slot count already used by the
                        ' team's riders, which is subtracted from teammaxslots below.
                        getsteamslots(MeetTeams(i).teamcode, MeetRiders, teamentryslots, ridxcount)
                        Exit For
                    End If
                Next j

                ' Leaves x on the teamentryslots entry whose team code matches this team.
                For x = 0 To UBound(teamentryslots)
                    If teamentryslots(x).teamcode = MeetTeams(i).teamcode Then

                        Exit For
                    End If
                Next x

                ' The row shows slots 0 to 16 and then the team's remaining total. For example, a
                ' teammaxslots of 40 with ridxcount 12 shows 28.
                DataGridView2.Rows.Add(MeetTeams(i).teamname, "Avail", teamentryslots(x).teamslotsavail(0), teamentryslots(x).teamslotsavail(1), teamentryslots(x).teamslotsavail(2),
                                       teamentryslots(x).teamslotsavail(3), teamentryslots(x).teamslotsavail(4), teamentryslots(x).teamslotsavail(5), teamentryslots(x).teamslotsavail(6),
                                       teamentryslots(x).teamslotsavail(7), teamentryslots(x).teamslotsavail(8), teamentryslots(x).teamslotsavail(9), teamentryslots(x).teamslotsavail(10),
                                       teamentryslots(x).teamslotsavail(11), teamentryslots(x).teamslotsavail(12), teamentryslots(x).teamslotsavail(13), teamentryslots(x).teamslotsavail(14),
                                           teamentryslots(x).teamslotsavail(15), teamentryslots(x).teamslotsavail(16), teamslot_avail(j).teammaxslots - ridxcount,
                                           teamentryslots(x).teamcode, MeetTeams(i).teamdivision)

                Exit For
            End If
        Next i
        DataGridView2.ClearSelection()
    End Sub


    Private Sub Partnerlst_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Partnerlst.SelectedIndexChanged

        ' currentrow was set when a cell of DataGridView1 was clicked, so the chosen partner goes
        ' into that rider's Partner cell.
        If Partnerlst.SelectedItem <> "" Then
            DataGridView1.Rows(currentrow).Cells(sglobals.partnernumber).Value = Partnerlst.SelectedItem

        Else
            Partnerlst.Refresh()
            Partnerlst.ClearSelected()
            Partnerlst.Items.Clear()
        End If
        ' In both branches the list is emptied and hidden, so the next click must fill it again.
        Partnerlst.Refresh()
        Partnerlst.ClearSelected()
        Partnerlst.Items.Clear()

        Partnerlst.Visible = False
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        ' currentrow is set after sridercellclick, so it refers to the previous row while that
        ' call runs.
        sridercellclick(DataGridView1, DataGridView2, Partnerlst, e)
        currentrow = e.RowIndex
    End Sub
    Public Sub updatemeetriders(ByVal eventtype As String)
        Dim i, j As Integer
        Dim temp As String = ""
        ' The short date string is converted back to a Date, so the time part is dropped.
        Dim meetdate As Date = Now.ToShortDateString
        Dim namesplit() As String
        Dim newrider As New meetrider
        ReDim newrider.classes(25)
        ReDim newrider.classring(25)
        'for each rower in datagridview 1
        For i = 0 To DataGridView1.Rows.Count - 1
            ' One record object is reused for every row, so initoutput must clear it first or
            ' values from the last rider would carry over.
            initoutput(newrider)
            newrider.meet = currentmeet.MeetNumber
            newrider.meetdate = meetdate
            newrider.ridernumber = DataGridView1.Rows(i).Cells(1).Value
            ' The name cell is cut at the first "-", and only the part before it is saved as
            ' lastname.
            namesplit = Split(DataGridView1.Rows(i).Cells(0).Value, "-")
            newrider.lastname = Trim(namesplit(0))
            newrider.eventtype = eventtype
            newrider.pairingpartner = DataGridView1.Rows(i).Cells(sglobals.partnernumber).Value
            newrider.pairingposition = ""
            ' Grade, team code and availability come from MeetRiders, matched on rider number, not
            ' from the grid.
            For j = 0 To UBound(MeetRiders)
                If newrider.ridernumber = MeetRiders(j).ridernumber Then
                    newrider.grade = MeetRiders(j).grade
                    newrider.teamcode = MeetRiders(j).teamcode
                    newrider.notavailable = MeetRiders(j).notavailable
                    Exit For
                End If
            Next
            ' There is no Exit For, so if two teams shared a code, the last match would win.
            For j = 0 To UBound(MeetTeams)
                If newrider.teamcode = MeetTeams(j).teamcode Then
                    newrider.teamdivision = MeetTeams(j).teamdivision
                    newrider.teamname = MeetTeams(j).teamname
                End If
            Next
            newrider.numberevents = 0
            ' Grid cells 2 to 18 map to classes(1) to classes(17); cell 19 is the Partner column.
            For j = 2 To 18
                newrider.classes(j - 1) = DataGridView1.Rows(i).Cells(j).Value
                newrider.classring(j - 1) = SeniorMultiDivisionMultiRing.currentring
                ' Empty and "n/a" cells are not counted. The pairing column classes(17) is counted
                ' when it holds "X", so three marked classes plus a partner give numberevents 4.
                If newrider.classes(j - 1) <> "" And newrider.classes(j - 1) <> "n/a" Then
                    newrider.numberevents = newrider.numberevents + 1
                End If
            Next
            'now if modified system switch order of rider
            If currentmeet.StandardOrModified = "Modified" Then
                If newrider.classes(2) <> "" Or newrider.classes(3) <> "" Then
                    temp = newrider.classes(2)
                    newrider.classes(2) = newrider.classes(3)
                    newrider.classes(3) = temp
                End If
            End If
            ' The old record is deleted and a new one inserted, so saving twice leaves one record
            ' per rider.
            delemeetrider(newrider)
            insertmeetrider(newrider)
        Next

        newrider = New meetrider
        ReDim newrider.classes(25)
        ReDim newrider.classring(25)
        ' Riders marked not available were left out of the grid, so they are saved here with zero
        ' events and their stored details.
        For j = 0 To UBound(MeetRiders)
            If MeetRiders(j).notavailable = "X" Then
                newrider.meet = MeetRiders(j).meet
                newrider.meetdate = MeetRiders(j).meetdate
                newrider.pairingposition = ""
                newrider.ridernumber = MeetRiders(j).ridernumber
                newrider.grade = MeetRiders(j).grade
                newrider.teamcode = MeetRiders(j).teamcode
                newrider.notavailable = MeetRiders(j).notavailable
                newrider.teamdivision = MeetRiders(j).teamdivision
                newrider.teamname = MeetRiders(j).teamname
                newrider.lastname = MeetRiders(j).lastname
                newrider.firstname = MeetRiders(j).firstname
                newrider.eventtype = eventtype
                newrider.numberevents = 0
                delemeetrider(newrider)
                insertmeetrider(newrider)
            End If
        Next

    End Sub
    Private Sub Cancelbtn_Click(sender As Object, e As EventArgs) Handles Cancelbtn.Click
        MyBase.Dispose()
        Me.Close()
    End Sub

    Private Sub SeniorOneTeam_Closing(sender As Object, e As ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        MyBase.Dispose()
        Me.Close()
    End Sub

    Private Sub Updatebtn_Click(sender As Object, e As EventArgs) Handles Updatebtn.Click


        ' The save must finish before MeetRiders is reset, because updatemeetriders reads
        ' MeetRiders for grade and team.
        updatemeetriders("Senior")
        ' The array is remade with fresh class and ring arrays of 26 entries before getMeetRiders
        ' reloads it from the saved meet records.
        ReDim MeetRiders(10)
        For i = 0 To UBound(MeetRiders)
            ReDim MeetRiders(i).classes(25)
            ReDim MeetRiders(i).classring(25)
        Next
        getMeetRiders(currentmeet.MeetNumber, MeetRiders, currentmeet.TypeofMeet)
        ' The class sheets are rebuilt from the reloaded riders, so they show what was just saved.
        Reports.createclassSheets()
        MyBase.Dispose()
        Me.Close()

    End Sub
End Class
