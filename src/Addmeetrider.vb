''' <summary>
''' Adds to the current meet the riders of its grade that TblPerson holds and TblMeetRiders does
''' not yet hold for the meet. All are checked to start with; Add puts the checked ones in.
''' </summary>
Public Class Addmeetrider
    ''' <summary>
    ''' Rider shown at each list item. Load stores a rider at the index the list's next item will
    ''' get, so missing(i) belongs to item i and OK_Button_Click can read it by the same index.
    ''' </summary>
    Dim missing(10) As meetrider

    Private Sub Addmeetrider_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim registered(10) As meetrider
        Dim entered(10) As meetrider
        For i = 0 To UBound(entered)
            ' Each entry's class arrays get 26 slots before getMeetRiders is called, as
            ' loadmeetriders does for MeetRiders.
            ReDim entered(i).classes(25)
            ReDim entered(i).classring(25)
        Next
        sqlcallsadmin.getallriders(registered, currentmeet.TypeofMeet)
        getMeetRiders(currentmeet.MeetNumber, entered, currentmeet.TypeofMeet)
        Dim inmeet As Boolean
        CheckedListBox1.Items.Clear()
        ReDim missing(UBound(registered))
        For r = 0 To UBound(registered)
            inmeet = False
            For i = 0 To UBound(entered)
                If entered(i).ridernumber = registered(r).ridernumber Then
                    inmeet = True
                End If
            Next
            ' Blank rider numbers are skipped. With registered riders 101, 102 and 103 and 102
            ' already entered, missing(0) is 101 and missing(1) is 103, and both items start
            ' checked.
            If registered(r).ridernumber <> "" And Not inmeet Then
                missing(CheckedListBox1.Items.Count) = registered(r)
                CheckedListBox1.Items.Add(registered(r).ridernumber & "  " & registered(r).lastname & "," & registered(r).firstname, True)
            End If
        Next
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        For i = 0 To CheckedListBox1.Items.Count - 1
            If CheckedListBox1.GetItemChecked(i) Then
                ' meetrider is a structure, so rider is a copy, and the fields set below leave
                ' missing(i) unchanged.
                Dim rider As meetrider = missing(i)
                rider.meet = currentmeet.MeetNumber
                rider.meetdate = currentmeet.MeetDate
                rider.eventtype = currentmeet.TypeofMeet
                rider.teamname = ""
                rider.teamdivision = ""
                sqlcallsadmin.getteamname(rider.teamcode, rider.teamname)
                sqlcallsadmin.getteamdivision(rider.teamcode, rider.teamdivision, rider.District)
                ' Fresh 26-slot class arrays replace whatever the copy carried before the rider is
                ' inserted.
                ReDim rider.classes(25)
                ReDim rider.classring(25)
                insertmeetrider(rider)
            End If
        Next
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
