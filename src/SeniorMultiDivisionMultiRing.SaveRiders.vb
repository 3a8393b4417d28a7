' Writes the entries shown in four division grids back to the meet's rider records, and sets the
' form up when it loads. For each grid row, updatemeetmultiriders fills one shared meetrider
' object from the row's cells. It adds grade, team and availability from the MeetRiders and
' MeetTeams arrays and tags every class slot with the grid's ring number. It then deletes and
' reinserts that rider. Once all four grids are written it calls updatenotavailable for the same
' event type, and the load handler records the first tab as selected before loading the schedule.
Imports System.Data.SqlServerCe


Partial Public Class SeniorMultiDivisionMultiRing
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' eventtype is stamped on every record written and passed on to updatenotavailable. Grid A
    ''' maps to ring 1, B to 2, C to 3 and D to 4. Apart from that ring value and which grid is
    ''' read, the four loops are identical, so a change to one must be repeated in the other three.
    ''' </summary>
    Public Sub updatemeetmultiriders(ByVal eventtype As String)
        Dim mycount As Integer
        Dim ccount As Integer
        Dim orig As String
        ' Converting the short date string back to a Date drops the time of day, so every record
        ' written in one call carries the same date.
        Dim currentdate As Date = Now.ToShortDateString
        orig = ""
        ' One meetrider object is reused for every row of every grid, and initoutput is called on
        ' it at the start of each pass. Any field not assigned afterwards keeps what initoutput
        ' leaves, for example grade and teamcode when the rider number has no match in MeetRiders.
        Dim rider As New meetrider
        For mycount = 0 To ADivisionRiders.Rows.Count - 1
            initoutput(rider)
            rider.meet = currentmeet.MeetNumber
            rider.meetdate = currentdate
            ' Grid layout: cell 0 is last name, cell 1 rider number, cells 2 to 18 the 17 classes;
            ' the partner column index comes from sglobals.partnernumber.
            rider.ridernumber = ADivisionRiders.Rows(mycount).Cells(1).Value
            rider.lastname = ADivisionRiders.Rows(mycount).Cells(0).Value
            rider.eventtype = eventtype
            rider.pairingpartner = ADivisionRiders.Rows(mycount).Cells(sglobals.partnernumber).Value
            rider.pairingposition = ""
            ' Linear search by rider number, where the first match supplies grade, teamcode and
            ' notavailable and ends the loop.
            For ccount = 0 To UBound(MeetRiders)
                If rider.ridernumber = MeetRiders(ccount).ridernumber Then
                    rider.grade = MeetRiders(ccount).grade
                    rider.teamcode = MeetRiders(ccount).teamcode
                    rider.notavailable = MeetRiders(ccount).notavailable
                    Exit For
                End If
            Next
            ' Unlike the rider search this loop has no Exit For, so if two teams share a code the
            ' last one's division and name are kept. With no match, teamdivision and teamname keep
            ' whatever initoutput left.
            For ccount = 0 To UBound(MeetTeams)
                If rider.teamcode = MeetTeams(ccount).teamcode Then
                    rider.teamdivision = MeetTeams(ccount).teamdivision
                    rider.teamname = MeetTeams(ccount).teamname
                End If
            Next
            ' All class slots 1 to 18 are tagged with ring "1" for rows of the A grid, and the
            ' other grids use "2", "3" and "4".
            For ccount = 1 To 18
                rider.classring(ccount) = "1"
            Next
            rider.numberevents = 0
            ' Cell n fills class n-1, for example cell 2 to class 1 and cell 18 to class 17. Only
            ' cells that are neither empty nor "n/a" count, so 3 entries plus 2 "n/a" give
            ' numberevents = 3.
            For ccount = 2 To 18
                rider.classes(ccount - 1) = ADivisionRiders.Rows(mycount).Cells(ccount).Value
                If rider.classes(ccount - 1) <> "" And rider.classes(ccount - 1) <> "n/a" Then rider.numberevents = rider.numberevents + 1
            Next
            ' For Modified meets, classes 2 and 3 trade places before saving. For example,
            ' classes(2) = "X" and classes(3) = "" become "" and "X". When both are empty the swap
            ' is skipped, which gives the same result. numberevents was counted before the swap,
            ' and swapping does not change the count.
            If currentmeet.StandardOrModified = "Modified" And (rider.classes(2) <> "" Or rider.classes(3) <> "") Then
                orig = rider.classes(2)
                rider.classes(2) = rider.classes(3)
                rider.classes(3) = orig
            End If
            ' Each rider gets a delemeetrider call followed by insertmeetrider with the same
            ' filled record, one pair of calls per grid row.
            delemeetrider(rider)
            insertmeetrider(rider)
        Next
        For mycount = 0 To BDivisionRiders.Rows.Count - 1
            initoutput(rider)
            rider.meet = currentmeet.MeetNumber
            rider.meetdate = currentdate
            rider.ridernumber = BDivisionRiders.Rows(mycount).Cells(1).Value
            rider.lastname = BDivisionRiders.Rows(mycount).Cells(0).Value
            rider.eventtype = eventtype
            rider.pairingpartner = BDivisionRiders.Rows(mycount).Cells(sglobals.partnernumber).Value
            rider.pairingposition = ""
            For ccount = 0 To UBound(MeetRiders)
                If rider.ridernumber = MeetRiders(ccount).ridernumber Then
                    rider.grade = MeetRiders(ccount).grade
                    rider.teamcode = MeetRiders(ccount).teamcode
                    rider.notavailable = MeetRiders(ccount).notavailable
                    Exit For
                End If
            Next
            For ccount = 0 To UBound(MeetTeams)
                If rider.teamcode = MeetTeams(ccount).teamcode Then
                    rider.teamdivision = MeetTeams(ccount).teamdivision
                    rider.teamname = MeetTeams(ccount).teamname
                End If
            Next
            For ccount = 1 To 18
                ' Rows of the B grid are tagged with ring "2" in every class slot.
                rider.classring(ccount) = "2"
            Next
            rider.numberevents = 0
            For ccount = 2 To 18
                rider.classes(ccount - 1) = BDivisionRiders.Rows(mycount).Cells(ccount).Value
                If rider.classes(ccount - 1) <> "" And rider.classes(ccount - 1) <> "n/a" Then rider.numberevents = rider.numberevents + 1
            Next
            ' Same Modified-meet swap of classes 2 and 3 as for the A grid.
            If currentmeet.StandardOrModified = "Modified" And (rider.classes(2) <> "" Or rider.classes(3) <> "") Then
                orig = rider.classes(2)
                rider.classes(2) = rider.classes(3)
                rider.classes(3) = orig
            End If
            delemeetrider(rider)
            insertmeetrider(rider)
        Next
        For mycount = 0 To CDivisionRiders.Rows.Count - 1
            initoutput(rider)
            rider.meet = currentmeet.MeetNumber
            rider.meetdate = currentdate
            rider.ridernumber = CDivisionRiders.Rows(mycount).Cells(1).Value
            rider.lastname = CDivisionRiders.Rows(mycount).Cells(0).Value
            rider.eventtype = eventtype
            rider.pairingpartner = CDivisionRiders.Rows(mycount).Cells(sglobals.partnernumber).Value
            rider.pairingposition = ""
            For ccount = 0 To UBound(MeetRiders)
                If rider.ridernumber = MeetRiders(ccount).ridernumber Then
                    rider.grade = MeetRiders(ccount).grade
                    rider.teamcode = MeetRiders(ccount).teamcode
                    rider.notavailable = MeetRiders(ccount).notavailable
                    Exit For
                End If
            Next
            For ccount = 0 To UBound(MeetTeams)
                If rider.teamcode = MeetTeams(ccount).teamcode Then
                    rider.teamdivision = MeetTeams(ccount).teamdivision
                    rider.teamname = MeetTeams(ccount).teamname
                End If
            Next
            For ccount = 1 To 18
                ' Rows of the C grid are tagged with ring "3" in every class slot.
                rider.classring(ccount) = "3"
            Next
            rider.numberevents = 0
            For ccount = 2 To 18
                rider.classes(ccount - 1) = CDivisionRiders.Rows(mycount).Cells(ccount).Value
                If rider.classes(ccount - 1) <> "" And rider.classes(ccount - 1) <> "n/a" Then rider.numberevents = rider.numberevents + 1
            Next
            If currentmeet.StandardOrModified = "Modified" And (rider.classes(2) <> "" Or rider.classes(3) <> "") Then
                orig = rider.classes(2)
                rider.classes(2) = rider.classes(3)
                rider.classes(3) = orig
            End If
            delemeetrider(rider)
            insertmeetrider(rider)
        Next
        For mycount = 0 To DDivisionRiders.Rows.Count - 1
            initoutput(rider)
            rider.meet = currentmeet.MeetNumber
            rider.meetdate = currentdate
            rider.ridernumber = DDivisionRiders.Rows(mycount).Cells(1).Value
            rider.lastname = DDivisionRiders.Rows(mycount).Cells(0).Value
            rider.eventtype = eventtype
            rider.pairingpartner = DDivisionRiders.Rows(mycount).Cells(sglobals.partnernumber).Value
            rider.pairingposition = ""
            For ccount = 0 To UBound(MeetRiders)
                If rider.ridernumber = MeetRiders(ccount).ridernumber Then
                    rider.grade = MeetRiders(ccount).grade
                    rider.teamcode = MeetRiders(ccount).teamcode
                    rider.notavailable = MeetRiders(ccount).notavailable
                    Exit For
                End If
            Next
            For ccount = 0 To UBound(MeetTeams)
                If rider.teamcode = MeetTeams(ccount).teamcode Then
                    rider.teamdivision = MeetTeams(ccount).teamdivision
                    rider.teamname = MeetTeams(ccount).teamname
                End If
            Next
            For ccount = 1 To 18
                ' Rows of the D grid are tagged with ring "4" in every class slot.
                rider.classring(ccount) = "4"
            Next
            rider.numberevents = 0
            For ccount = 2 To 18
                rider.classes(ccount - 1) = DDivisionRiders.Rows(mycount).Cells(ccount).Value
                If rider.classes(ccount - 1) <> "" And rider.classes(ccount - 1) <> "n/a" Then rider.numberevents = rider.numberevents + 1
            Next
            If currentmeet.StandardOrModified = "Modified" And (rider.classes(2) <> "" Or rider.classes(3) <> "") Then
                orig = rider.classes(2)
                rider.classes(2) = rider.classes(3)
                rider.classes(3) = orig
            End If
            delemeetrider(rider)
            insertmeetrider(rider)
        Next
        ' Called once, only after every row of all four grids has been deleted and reinserted,
        ' with the same eventtype.
        updatenotavailable(eventtype)
    End Sub


    ''' <summary>
    ''' Sets tabcontrolselected to the first tab before loadmultischedule runs, so the load starts
    ''' with that tab recorded as selected.
    ''' </summary>
    Private Sub SeniorMultiDivisionMulitRIng_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tabcontrolselected = TabPage1
        loadmultischedule()
    End Sub
End Class
