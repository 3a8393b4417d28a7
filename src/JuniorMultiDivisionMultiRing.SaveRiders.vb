' Saves the meet entries shown in four division grids (A, B, C and D), one database record per
' grid row, then saves the riders marked not available by calling updatenotavailable. Each row is
' read into a reusable meetrider record. The record's grade, team and availability are copied from
' the MeetRiders array, and its team name and division from MeetTeams. Every class in the record
' gets a ring number fixed by its grid (A=1, B=2, C=3, D=4). The record is then passed to
' delemeetrider and then insertmeetrider, in that order. The form's Load handler selects the first
' tab and calls loadmultischedule.
Imports System.Data.SqlServerCe
Partial Public Class JuniorMultiDivisionMultiRing
    Inherits System.Windows.Forms.Form

    Sub updatemeetmultiriders(ByVal eventtype As String)
        Dim e, f As Integer
        Dim enteredvalue As String
        enteredvalue = ""
        ' Converting the short date string back to a Date drops the time of day, and it is taken
        ' once so every record saved in this call carries the same meet date.
        Dim thisdate As Date = Now.ToShortDateString
        Dim oneriderresult As Districtglobals.meetrider
        oneriderresult = New Districtglobals.meetrider
        ' Slots 1 to 18 of both arrays are filled below; slot 0 and slots 19 to 25 are left as
        ' they are.
        ReDim oneriderresult.classes(25)
        ReDim oneriderresult.classring(25)

        ' The four division loops differ only in their grid, their ring number and the B-only
        ' pairing step, so a change to one loop usually has to be made in all four.
        For e = 0 To ADivisionRiders.Rows.Count - 1
            initoutput(oneriderresult)
            oneriderresult.meet = currentmeet.MeetNumber
            oneriderresult.meetdate = thisdate
            ' Grid layout the loops rely on: cell 0 is last name, cell 1 rider number, cells 2 to
            ' 19 the classes, cell 21 the ghost flag, and the partner column index comes from
            ' jglobals.partnernumber.
            oneriderresult.ridernumber = ADivisionRiders.Rows(e).Cells(1).Value
            oneriderresult.lastname = ADivisionRiders.Rows(e).Cells(0).Value
            oneriderresult.eventtype = eventtype
            oneriderresult.pairingpartner = ADivisionRiders.Rows(e).Cells(jglobals.partnernumber).Value
            oneriderresult.pairingposition = ""
            oneriderresult.ghost = ADivisionRiders.Rows(e).Cells(21).Value
            ' The first rider with a matching number wins. If no rider matches, grade, team code
            ' and availability stay as initoutput left them, and the team lookup below then
            ' compares that team code.
            For f = 0 To UBound(MeetRiders)
                If oneriderresult.ridernumber = MeetRiders(f).ridernumber Then
                    oneriderresult.grade = MeetRiders(f).grade
                    oneriderresult.teamcode = MeetRiders(f).teamcode
                    oneriderresult.notavailable = MeetRiders(f).notavailable
                    Exit For
                End If
            Next f
            ' There is no Exit For here, so if two teams share a code the last one in MeetTeams
            ' supplies the division and name.
            For f = 0 To UBound(MeetTeams)
                If oneriderresult.teamcode = MeetTeams(f).teamcode Then
                    oneriderresult.teamdivision = MeetTeams(f).teamdivision
                    oneriderresult.teamname = MeetTeams(f).teamname
                End If
            Next f

            ' Every class of a division A rider is put in ring 1, whether or not the rider entered
            ' it.
            For f = 1 To 18
                oneriderresult.classring(f) = "1"
            Next f
            oneriderresult.numberevents = 0

            ' Cell f goes to class f - 1, so cell 2 becomes class 1 and cell 19 becomes class 18.
            ' Only non-blank values other than "n/a" are counted: for example, three "X" cells,
            ' two "n/a" cells and the rest blank give numberevents = 3.
            For f = 2 To 19
                oneriderresult.classes(f - 1) = ADivisionRiders.Rows(e).Cells(f).Value
                If oneriderresult.classes(f - 1) <> "" And oneriderresult.classes(f - 1) <> "n/a" Then
                    oneriderresult.numberevents = oneriderresult.numberevents + 1
                End If
            Next f
            ' In a Modified meet, classes 2 and 3 trade values when either is filled. For example,
            ' classes(2)="X" and classes(3)="" become classes(2)="" and classes(3)="X". This is a
            ' swap, so numberevents stays the same.
            If currentmeet.StandardOrModified = "Modified" And (oneriderresult.classes(2) <> "" Or oneriderresult.classes(3) <> "") Then
                enteredvalue = oneriderresult.classes(2)
                oneriderresult.classes(2) = oneriderresult.classes(3)
                oneriderresult.classes(3) = enteredvalue
            End If
            ' delemeetrider is called with the finished record before insertmeetrider is called
            ' with the same record; the two calls run in that order for every row of every grid.
            delemeetrider(oneriderresult)
            insertmeetrider(oneriderresult)
            ' A new record with new arrays is built after each save, so no value set for one rider
            ' carries into the next.
            oneriderresult = New Districtglobals.meetrider
            ReDim oneriderresult.classes(25)
            ReDim oneriderresult.classring(25)

        Next e
        ' The record is rebuilt between divisions as well, so nothing from the last A rider
        ' reaches the first B rider.
        oneriderresult = New Districtglobals.meetrider
        ReDim oneriderresult.classes(25)
        ReDim oneriderresult.classring(25)

        For e = 0 To BDivisionRiders.Rows.Count - 1
            initoutput(oneriderresult)
            oneriderresult.meet = currentmeet.MeetNumber
            oneriderresult.meetdate = thisdate
            oneriderresult.ridernumber = BDivisionRiders.Rows(e).Cells(1).Value
            oneriderresult.lastname = BDivisionRiders.Rows(e).Cells(0).Value
            oneriderresult.eventtype = eventtype
            oneriderresult.pairingpartner = BDivisionRiders.Rows(e).Cells(jglobals.partnernumber).Value
            oneriderresult.pairingposition = ""
            oneriderresult.ghost = BDivisionRiders.Rows(e).Cells(21).Value
            For f = 0 To UBound(MeetRiders)
                If oneriderresult.ridernumber = MeetRiders(f).ridernumber Then
                    oneriderresult.grade = MeetRiders(f).grade
                    oneriderresult.teamcode = MeetRiders(f).teamcode
                    oneriderresult.notavailable = MeetRiders(f).notavailable
                    Exit For
                End If
            Next f
            For f = 0 To UBound(MeetTeams)
                If oneriderresult.teamcode = MeetTeams(f).teamcode Then
                    oneriderresult.teamdivision = MeetTeams(f).teamdivision
                    oneriderresult.teamname = MeetTeams(f).teamname
                End If
            Next f

            For f = 1 To 18
                ' Division B riders are put in ring 2 for every class.
                oneriderresult.classring(f) = "2"
            Next f
            oneriderresult.numberevents = 0

            For f = 2 To 19
                oneriderresult.classes(f - 1) = BDivisionRiders.Rows(e).Cells(f).Value
                If oneriderresult.classes(f - 1) <> "" And oneriderresult.classes(f - 1) <> "n/a" Then
                    oneriderresult.numberevents = oneriderresult.numberevents + 1
                End If
            Next f
            ' Division B only: a rider with a pairing partner but a blank class 18 gets "X" there,
            ' and it is counted. For example, a partner of "105", a blank class 18 and four
            ' classes entered end with classes(18)="X" and numberevents = 5.
            If oneriderresult.pairingpartner <> "" And oneriderresult.classes(18) = "" Then
                oneriderresult.classes(18) = "X"
                oneriderresult.numberevents = oneriderresult.numberevents + 1
            End If
            ' This Modified swap runs after the pairing step above, and that step only writes
            ' class 18, so the order does not change classes 2 or 3.
            If currentmeet.StandardOrModified = "Modified" And (oneriderresult.classes(2) <> "" Or oneriderresult.classes(3) <> "") Then
                enteredvalue = oneriderresult.classes(2)
                oneriderresult.classes(2) = oneriderresult.classes(3)
                oneriderresult.classes(3) = enteredvalue
            End If
            delemeetrider(oneriderresult)
            insertmeetrider(oneriderresult)
            oneriderresult = New Districtglobals.meetrider
            ReDim oneriderresult.classes(25)
            ReDim oneriderresult.classring(25)

        Next e
        oneriderresult = New Districtglobals.meetrider
        ReDim oneriderresult.classes(25)
        ReDim oneriderresult.classring(25)

        For e = 0 To CDivisionRiders.Rows.Count - 1
            initoutput(oneriderresult)
            oneriderresult.meet = currentmeet.MeetNumber
            oneriderresult.meetdate = thisdate
            oneriderresult.ridernumber = CDivisionRiders.Rows(e).Cells(1).Value
            oneriderresult.lastname = CDivisionRiders.Rows(e).Cells(0).Value
            oneriderresult.eventtype = eventtype
            oneriderresult.pairingpartner = CDivisionRiders.Rows(e).Cells(jglobals.partnernumber).Value
            oneriderresult.pairingposition = ""
            oneriderresult.ghost = CDivisionRiders.Rows(e).Cells(21).Value

            For f = 0 To UBound(MeetRiders)
                If oneriderresult.ridernumber = MeetRiders(f).ridernumber Then
                    oneriderresult.grade = MeetRiders(f).grade
                    oneriderresult.teamcode = MeetRiders(f).teamcode
                    oneriderresult.notavailable = MeetRiders(f).notavailable
                    Exit For
                End If
            Next f
            For f = 0 To UBound(MeetTeams)
                If oneriderresult.teamcode = MeetTeams(f).teamcode Then
                    oneriderresult.teamdivision = MeetTeams(f).teamdivision
                    oneriderresult.teamname = MeetTeams(f).teamname
                End If
            Next f
            For f = 1 To 18
                ' Division C riders are put in ring 3 for every class.
                oneriderresult.classring(f) = "3"
            Next f
            oneriderresult.numberevents = 0


            For f = 2 To 19
                oneriderresult.classes(f - 1) = CDivisionRiders.Rows(e).Cells(f).Value
                If oneriderresult.classes(f - 1) <> "" And oneriderresult.classes(f - 1) <> "n/a" Then
                    oneriderresult.numberevents = oneriderresult.numberevents + 1
                End If
            Next f

            ' Same Modified swap of classes 2 and 3 as in the A and B loops.
            If currentmeet.StandardOrModified = "Modified" And (oneriderresult.classes(2) <> "" Or oneriderresult.classes(3) <> "") Then
                enteredvalue = oneriderresult.classes(2)
                oneriderresult.classes(2) = oneriderresult.classes(3)
                oneriderresult.classes(3) = enteredvalue
            End If
            delemeetrider(oneriderresult)
            insertmeetrider(oneriderresult)
            oneriderresult = New Districtglobals.meetrider
            ReDim oneriderresult.classes(25)
            ReDim oneriderresult.classring(25)

        Next e
        oneriderresult = New Districtglobals.meetrider
        ReDim oneriderresult.classes(25)
        ReDim oneriderresult.classring(25)

        For e = 0 To DDivisionRiders.Rows.Count - 1
            initoutput(oneriderresult)
            oneriderresult.meet = currentmeet.MeetNumber
            oneriderresult.meetdate = thisdate
            oneriderresult.ridernumber = DDivisionRiders.Rows(e).Cells(1).Value
            oneriderresult.lastname = DDivisionRiders.Rows(e).Cells(0).Value
            oneriderresult.eventtype = eventtype
            oneriderresult.pairingpartner = DDivisionRiders.Rows(e).Cells(jglobals.partnernumber).Value
            oneriderresult.pairingposition = ""
            oneriderresult.ghost = DDivisionRiders.Rows(e).Cells(21).Value

            For f = 0 To UBound(MeetRiders)
                If oneriderresult.ridernumber = MeetRiders(f).ridernumber Then
                    oneriderresult.grade = MeetRiders(f).grade
                    oneriderresult.teamcode = MeetRiders(f).teamcode
                    oneriderresult.notavailable = MeetRiders(f).notavailable
                    Exit For
                End If
            Next f
            For f = 0 To UBound(MeetTeams)
                If oneriderresult.teamcode = MeetTeams(f).teamcode Then
                    oneriderresult.teamdivision = MeetTeams(f).teamdivision
                    oneriderresult.teamname = MeetTeams(f).teamname
                End If
            Next f
            For f = 1 To 18
                ' Division D riders are put in ring 4 for every class.
                oneriderresult.classring(f) = "4"
            Next f
            oneriderresult.numberevents = 0

            For f = 2 To 19
                oneriderresult.classes(f - 1) = DDivisionRiders.Rows(e).Cells(f).Value
                If oneriderresult.classes(f - 1) <> "" And oneriderresult.classes(f - 1) <> "n/a" Then
                    oneriderresult.numberevents = oneriderresult.numberevents + 1
                End If
            Next f

            ' Same Modified swap of classes 2 and 3 as in the other divisions.
            If currentmeet.StandardOrModified = "Modified" And (oneriderresult.classes(2) <> "" Or oneriderresult.classes(3) <> "") Then
                enteredvalue = oneriderresult.classes(2)
                oneriderresult.classes(2) = oneriderresult.classes(3)
                oneriderresult.classes(3) = enteredvalue
            End If
            ' No new record is built after this call because D is the last grid.
            delemeetrider(oneriderresult)
            insertmeetrider(oneriderresult)
        Next e
        ' The riders marked not available are in no grid; they are saved too, as on the senior form.
        updatenotavailable(eventtype)
    End Sub

    ''' <summary>
    ''' Sets tabcontrolselected to TabPage1 before loadmultischedule runs, so that call finds the
    ''' first tab already recorded as selected.
    ''' </summary>
    Private Sub JuniorMultiDivisionMulitRIng_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tabcontrolselected = TabPage1
        loadmultischedule()
    End Sub


End Class
