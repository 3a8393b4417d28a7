Imports System.ComponentModel

Public Class JuniorOneTeam

    Public jglobals As New jclassglobals ' class variables for the DataGridView select cell index - used for getting partner from pairing list
    Dim currentrider As String        'the current rider name from DataGridview
    Dim currentrow As Integer         'the current row from DataGridview
    Dim currentriderteam As String   'the current rider's teamcode
    Dim teamavail(UBound(MeetTeams)) As jclassglobals.teamavailable

    'initialize everything and put the class names and numbers into the DataGridView
    Private Sub Junioroneteam_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim k As Integer = 0
        ' This local array hides the class-level teamavail, so everything in Load reads and writes
        ' this copy only.
        Dim teamavail(UBound(MeetTeams)) As jclassglobals.teamavailable

        'set the datagrid column slots
        Dim maxslots As Integer
        Dim slotsavail As String = ""

        'initialize the datagridviews to empty and the partner list
        initialall(DataGridView1, DataGridView2, Partnerlst)


        loadjclasses(jclasses, DataGridView1, DataGridView2, class1pic, class2pic, class3pic, class4pic, class5pic, class6pic, class7pic, class8pic, class9pic, class10pic, class11pic, class12pic, class13pic, class14pic, class15pic, class16pic, class17pic, class18pic)


        TextBox6.Text = Now()
        TextBox4.Text = currentmeet.TypeofMeet & " Meet Number " & currentmeet.MeetNumber & "   Number of Rings available " & currentmeet.NumberofRings & " on " & currentmeet.MeetDate
        TextBox1.Text = singleteam(1)

        'set the available slots for the teams in the meet, in the tables the class clicks read
        ReDim JuniorMultiDivisionMultiRing.teamentryslots(30)
        For i = 0 To UBound(JuniorMultiDivisionMultiRing.teamentryslots)
            ReDim JuniorMultiDivisionMultiRing.teamentryslots(i).teamslotsavail(25)
        Next
        createjavailablity(MeetTeams, MeetRiders, teamavail, JuniorMultiDivisionMultiRing.teamentryslots, jclasses)

        ' also sets slots for the division and the team - can be different
        createjslotsdivision(teamavail)
        JuniorMultiDivisionMultiRing.teamavail = teamavail
        ' set the slots for the riders on the team
        For i = 0 To MeetRiders.GetUpperBound(0)


            'this is the method for shading the cell in the class column where the rider has a partner - add 'x' if there is a partner name in the meetriders record
            'if has a partner - datagridview action will shade the partner cell
            If MeetRiders(i).pairingpartner <> "" Then
                ' "X" in class 18 marks a rider with a partner so the grid shades that cell.
                MeetRiders(i).classes(18) = "X"
                ' otherwise clear out the 'x' - no partnering in this meet
            Else
                MeetRiders(i).classes(18) = ""
            End If

            'check to see if the rider number field is not empty, then find the rider's last name - this routine reads the riders table.
            If MeetRiders(i).ridernumber <> "" And MeetRiders(i).notavailable <> "X" And MeetRiders(i).teamcode = singleteam(0) Then

                getridersname(MeetRiders(i).ridernumber, MeetRiders(i).lastname, MeetRiders(i).grade)
                ' get the team available slots for the team that includes the current rider
                'check to see how many slots are available for making up this team's roster
                For j = 0 To teamavail.GetUpperBound(0)
                    ' Exit For leaves j on the matching team. teamavail(j) below depends on that
                    ' index for the n/a check and the max slots.
                    If MeetRiders(i).teamcode = teamavail(j).teamcode Then
                        getjslotsavailable(teamavail(j), slotsavail, MeetRiders(i))
                        Exit For
                    End If
                Next

                'move the rider from the meetriders table to the output table, only the riders for the team in singleteam row 0 are in the output file 

                'clear a partner of "0" in the meetriders record
                If MeetRiders(i).pairingpartner = "0" Then MeetRiders(i).pairingpartner = ""

                'set the class entry cells that are other rider's only entry - shade these cells
                If teamavail(j).ridersavailable <= 1 Then
                    ' This overwrites the partner "X" set above, so a team with one rider or fewer
                    ' shows n/a in the partner class.
                    MeetRiders(i).classes(18) = "n/a"
                End If

                'routine to set up the datagridview with the rider classes - each rider has a rider record and a classring record for the class and the ring
                If MeetRiders(i).classring(1) <> "" Then
                    If currentmeet.StandardOrModified = "Standard" Then
                        DataGridView1.Rows.Add(MeetRiders(i).lastname, MeetRiders(i).ridernumber, MeetRiders(i).classes(1), MeetRiders(i).classes(2), MeetRiders(i).classes(3), MeetRiders(i).classes(4), MeetRiders(i).classes(5), MeetRiders(i).classes(6), MeetRiders(i).classes(7), MeetRiders(i).classes(8), MeetRiders(i).classes(9), MeetRiders(i).classes(10), MeetRiders(i).classes(11), MeetRiders(i).classes(12), MeetRiders(i).classes(13), MeetRiders(i).classes(14), MeetRiders(i).classes(15), MeetRiders(i).classes(16), MeetRiders(i).classes(17), MeetRiders(i).classes(18), MeetRiders(i).pairingpartner, slotsavail, teamavail(j).ridermaxslots, MeetRiders(i).teamcode)
                    Else
                        ' In a Modified meet classes(3) goes into grid column 3 and classes(2)
                        ' into column 4, so the two entries swap places on screen. The swap back
                        ' happens when the grid is saved in updatemeetriders.
                        DataGridView1.Rows.Add(MeetRiders(i).lastname, MeetRiders(i).ridernumber, MeetRiders(i).classes(1), MeetRiders(i).classes(3), MeetRiders(i).classes(2), MeetRiders(i).classes(4), MeetRiders(i).classes(5), MeetRiders(i).classes(6), MeetRiders(i).classes(7), MeetRiders(i).classes(8), MeetRiders(i).classes(9), MeetRiders(i).classes(10), MeetRiders(i).classes(11), MeetRiders(i).classes(12), MeetRiders(i).classes(13), MeetRiders(i).classes(14), MeetRiders(i).classes(15), MeetRiders(i).classes(16), MeetRiders(i).classes(17), MeetRiders(i).classes(18), MeetRiders(i).pairingpartner, slotsavail, teamavail(j).ridermaxslots, MeetRiders(i).teamcode)
                    End If
                End If
            End If

        Next

        DataGridView1.ClearSelection()


        'set up the team name and available class slots info - get the team slots pre set with the riders on the team currently


        For i = 0 To MeetTeams.GetUpperBound(0)
            'get the available slots for the teams in the meet

            If MeetTeams(i).teamcode = singleteam(0) Then
                refreshjclasses(MeetTeams, jclasses, JuniorMultiDivisionMultiRing.teamentryslots)
                getjteamslots(MeetTeams(i).teamcode, MeetRiders, JuniorMultiDivisionMultiRing.teamentryslots, maxslots)
                ' find the team slots vs. team record
                For k = 0 To JuniorMultiDivisionMultiRing.teamentryslots.GetUpperBound(0)
                    ' Exit For leaves k on the row for singleteam(0). The With block below reads
                    ' that row.
                    If singleteam(0) = JuniorMultiDivisionMultiRing.teamentryslots(k).teamcode Then Exit For
                Next

                ' the team's own maximum, whether or not one of its riders was shown above
                For j = 0 To teamavail.GetUpperBound(0)
                    If teamavail(j).teamcode = singleteam(0) Then Exit For
                Next
                'set the available slots for the team
                With JuniorMultiDivisionMultiRing.teamentryslots(k)
                    ' The team slots left equal the team maximum minus the slots already used.
                    ' Example: 12 - 9 = 3. The values follow the column order: name, "Avail", 18
                    ' class slots, slots left, team code, division.
                    DataGridView2.Rows.Add(MeetTeams(i).teamname, "Avail", .teamslotsavail(0), .teamslotsavail(1), .teamslotsavail(2), .teamslotsavail(3), .teamslotsavail(4), .teamslotsavail(5), .teamslotsavail(6), .teamslotsavail(7), .teamslotsavail(8), .teamslotsavail(9), .teamslotsavail(10), .teamslotsavail(11), .teamslotsavail(12), .teamslotsavail(13), .teamslotsavail(14), .teamslotsavail(15), .teamslotsavail(16), .teamslotsavail(17), (teamavail(j).teammaxslots - (maxslots)), .teamcode, MeetTeams(i).teamdivision)
                End With
                Exit For
            End If
        Next
        DataGridView2.ClearSelection()
    End Sub

    'this runs when a partner is selected from the list or when cancel
    Private Sub Partnerlst_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Partnerlst.SelectedIndexChanged
        ' A cleared selection gives Nothing, which compares equal to "" here, so clearing the list
        ' inside this handler takes the Else branch.
        If Partnerlst.SelectedItem <> "" Then
            DataGridView1.Rows(currentrow).Cells(jglobals.partnernumber).Value = Partnerlst.SelectedItem
        Else
            Partnerlst.Refresh()
            Partnerlst.ClearSelected()
            Partnerlst.Items.Clear()
        End If
        Partnerlst.Refresh()
        Partnerlst.ClearSelected()
        Partnerlst.Items.Clear()
        Partnerlst.Visible = False
    End Sub

    'this routine is the event when an element of the data grid view that has a button is clicked on - it modifies the row for the rider
    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

        jridercellclick(DataGridView1, DataGridView2, Partnerlst, e)
        ' currentrow is set after the click is handled. The partner list uses it later, when the
        ' user picks a name.
        currentrow = e.RowIndex

    End Sub

    'update the meet riders records - different for each class
    Public Sub updatemeetriders(eventtype As String)

        Dim i As Integer
        Dim j As Integer
        Dim numberevents As String = ""
        ' The time part is dropped, so the meet date is midnight of today.
        Dim meetdate As Date = Now.ToShortDateString
        Dim temparray() As String   'used to split the rider name from the grid
        Dim updaterider As New meetrider


        updaterider.classes = New String(25) {}
        updaterider.classring = New String(25) {}

        'update the meetriders file with the selected class from the meet
        For i = 0 To DataGridView1.Rows.Count - 1

            'initialize the meet rider variable
            initoutput(updaterider)
            updaterider.meet = currentmeet.MeetNumber
            updaterider.meetdate = meetdate
            'get the ridernumber for the row
            updaterider.ridernumber = DataGridView1.Rows(i).Cells(1).Value

            ' Only the text before the first "-" is kept as the last name. A name with no dash is
            ' kept whole.
            temparray = Split(DataGridView1.Rows(i).Cells(0).Value, "-")

            updaterider.lastname = Trim(temparray(0))
            updaterider.eventtype = eventtype

            ' Cell 20 is the partner column and cell 21 is the Slot # column filled at load.
            updaterider.pairingpartner = DataGridView1.Rows(i).Cells(jglobals.partnernumber).Value
            updaterider.pairingposition = ""
            updaterider.ghost = DataGridView1.Rows(i).Cells(21).Value

            'get the team info for the rider
            For j = 0 To MeetRiders.GetUpperBound(0)
                If updaterider.ridernumber = MeetRiders(j).ridernumber Then
                    updaterider.grade = MeetRiders(j).grade
                    updaterider.teamcode = MeetRiders(j).teamcode
                    updaterider.notavailable = MeetRiders(j).notavailable
                    Exit For
                End If
            Next

            'get the team record for the rider
            For j = 0 To MeetTeams.GetUpperBound(0)
                If updaterider.teamcode = MeetTeams(j).teamcode Then
                    updaterider.teamdivision = MeetTeams(j).teamdivision
                    updaterider.teamname = MeetTeams(j).teamname
                End If
            Next

            'update the events and the class for the rider in the output meetriders file
            updaterider.numberevents = "0"
            ' Grid cells 2 to 19 map to classes 1 to 18. Only cells that are neither empty nor
            ' "n/a" count as events. Example: "X", "", "n/a", "X" gives numberevents "2".
            For j = 2 To 19

                'set the class and ring from the datagrid
                updaterider.classes(j - 1) = DataGridView1.Rows(i).Cells(j).Value

                ' set the class ring to currentring for the output record
                updaterider.classring(j - 1) = JuniorMultiDivisionMultiRing.currentring

                If updaterider.classes(j - 1) <> "" And updaterider.classes(j - 1) <> "n/a" Then updaterider.numberevents = CDbl(updaterider.numberevents) + 1
            Next

            'reverse the order of the classes for a modified meet
            If currentmeet.StandardOrModified = "Modified" And (updaterider.classes(2) <> "" Or updaterider.classes(3) <> "") Then
                ' numberevents is only a temporary holder for the swap here.
                numberevents = updaterider.classes(2)
                updaterider.classes(2) = updaterider.classes(3)
                updaterider.classes(3) = numberevents
            End If

            'delete the riders records from meetriders before updating the meetrider file
            delemeetrider(updaterider)


            'update meetriders file with the integrated record
            insertmeetrider(updaterider)

        Next


        'delete and update the not available riders from this meet
        updaterider = New meetrider
        updaterider.classes = New String(25) {}
        updaterider.classring = New String(25) {}
        ' Unavailable riders have no grid row, so they are written here with no partner and zero
        ' events. updaterider is reused each pass, and every field it writes is set again.
        For j = 0 To MeetRiders.GetUpperBound(0)
            If MeetRiders(j).notavailable = "X" Then

                updaterider.meet = MeetRiders(j).meet
                updaterider.meetdate = MeetRiders(j).meetdate
                updaterider.pairingposition = ""
                updaterider.classes(18) = ""
                updaterider.pairingpartner = ""
                updaterider.ridernumber = MeetRiders(j).ridernumber
                updaterider.grade = MeetRiders(j).grade

                updaterider.teamcode = MeetRiders(j).teamcode
                updaterider.notavailable = MeetRiders(j).notavailable
                updaterider.teamdivision = MeetRiders(j).teamdivision
                updaterider.teamname = MeetRiders(j).teamname
                updaterider.lastname = MeetRiders(j).lastname
                updaterider.firstname = MeetRiders(j).firstname
                updaterider.eventtype = eventtype
                updaterider.numberevents = "0"

                delemeetrider(updaterider)

                insertmeetrider(updaterider)


            End If
        Next

    End Sub

    'cancel the form 
    Private Sub Cancelbtn_Click(sender As Object, e As EventArgs) Handles Cancelbtn.Click
        Me.Dispose()
        Me.Close()
    End Sub

    'close the form
    Private Sub JuniorOneTeam_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        ' Every close, including the one after Update, sets the result to Cancel.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Dispose()
        Me.Close()
    End Sub

    ' update the rider meet information and create the class sheets
    Private Sub Updatebtn_Click(sender As Object, e As EventArgs) Handles Updatebtn.Click

        ' put the class information from the datagridview into the meetriders file for this class
        updatemeetriders("Junior")
        'reset the meetriders table and reload it for the meet
        ReDim MeetRiders(10)
        For i As Integer = 0 To MeetRiders.GetUpperBound(0)
            ' Each new element needs its classes and classring arrays before getMeetRiders fills
            ' them.
            MeetRiders(i).classes = New String(25) {}
            MeetRiders(i).classring = New String(25) {}
        Next
        getMeetRiders(currentmeet.MeetNumber, MeetRiders, currentmeet.TypeofMeet)
        Reports.createclassSheets()

        Me.Dispose()
        Me.Close()
    End Sub


End Class
