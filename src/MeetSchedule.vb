' A Windows Forms screen that lists the district's scheduled meets in a grid and lets the user
' add, edit, delete and mark the current meet. initmeet reloads DistrictTracker.meetschedule
' through retrievemeetscheduling, fills the grid and offers only meet numbers not yet used.
' Clicking a row copies it into the editors and records its index in selectedrow(0). The submit
' handler validates the editors through checkentries, which writes them into the form-level
' newmeetschedule, then stores the record by deleting and reinserting it. Afterwards it refreshes
' the current-meet text on this form, DistrictTracker and Administration.
Imports System.Data.SqlServerCe

Public Class MeetSchedule
    ''' <summary>
    ''' Working copy of the record being entered; checkentries, the date picker and the meet-number
    ''' combo write into it, and the submit handler sets it back to Nothing when it ends.
    ''' </summary>
    Dim newmeetschedule As Districtglobals.schedule = Nothing
    ''' <summary>
    ''' Evaluated once when the form is created, so every DateChanged stamp and every replaced past
    ''' date uses that day, not the day of the submit.
    ''' </summary>
    Dim todate As String = Now.ToShortDateString
    Dim totime As String = Now.ToShortTimeString
    ''' <summary>
    ''' holdmeettype, holdmeetnumber and holdmeetdate are filled only on the edit paths of the
    ''' submit handler; a non-empty holdmeetdate is what makes it call saveoffreports at the end.
    ''' </summary>
    Dim holdmeettype As String = ""
    Dim holdmeetnumber As String = ""
    Dim holdmeetdate As String = ""
    ''' <summary>
    ''' Element 0 is the grid index of the row loaded by CellClick, or -1 for none; the submit
    ''' handler edits when it is set and adds a new meet when it is -1.
    ''' </summary>
    Dim selectedrow() As Integer = {-1, -1}
    ''' <summary>
    ''' Ring count of the current or clicked meet, kept as text; the submit handler turns an empty
    ''' value into "0".
    ''' </summary>
    Dim holdringnumber As String = ""

    Public Sub New()
        InitializeComponent() ' The InitializeComponent() call is required for Windows Forms designer support.
        ' Add any initialization after the InitializeComponent() call.
        Call initmeet()
    End Sub

    ''' <summary>
    ''' Reloads the schedule and resets the editors; it runs from the constructor and after every
    ''' store or delete, so any half-entered values are dropped.
    ''' </summary>
    Sub initmeet()

        'set the display majority of screen
        Dim meetnumbers() As String = {"Junior-1", "Junior-2", "Junior-3", "Junior-4", "Junior-5", _
                                       "Junior-6", "Junior-7", "Junior-8", "Junior-9", "Senior-1", "Senior-2", "Senior-3", _
                                       "Senior-4", "Senior-5", "Senior-6", "Senior-7", "Senior-8", "Senior-9"}
        ComboBox2.SelectedIndex = -1
        ComboBox3.SelectedIndex = -1
        ComboBox6.SelectedIndex = -1
        ' The grid is loaded anew, so no row is picked for editing or deleting.
        selectedrow(0) = -1
        ' "NULL" marks that no date has been entered yet; the date picker handler and checkentries
        ' overwrite it.
        newmeetschedule.MeetDate = "NULL"
        CheckBox1.Checked = False

        TextBox1.Text = DistrictTracker.Meettext

        ' ReDim discards the previous contents and leaves 11 empty slots, so entries from an
        ' earlier load cannot linger.
        ReDim DistrictTracker.meetschedule(10)
        retrievemeetscheduling(DistrictTracker.meetschedule)
        ' Rows are removed from the top until none are left, so the reload never duplicates rows.
        While DataGridView1.RowCount > 0
            DataGridView1.Rows.RemoveAt(0)
        End While
        DataGridView1.Refresh()
        DataGridView1.ClearSelection()

        For ii = 0 To UBound(DistrictTracker.meetschedule)
            If DistrictTracker.meetschedule(ii).MeetNumber <> "" Then
                ComboBox3.Items.Clear()
                ComboBox3.Refresh()
                ' Column order is 0 district, 1 meet number, 2 meet date, 3 date changed, 4 date
                ' scored, 5 current flag, 6 type, 7 rings, 8 max points, 9 standard/modified, 10
                ' divisions; CellClick and Delete_Click read cells by these indexes.
                DataGridView1.Rows.Add(DistrictTracker.meetschedule(ii).DistrictNumber, DistrictTracker.meetschedule(ii).MeetNumber, _
                                      DistrictTracker.meetschedule(ii).MeetDate, DistrictTracker.meetschedule(ii).DateChanged, DistrictTracker.meetschedule(ii).DateScored, _
                                      DistrictTracker.meetschedule(ii).Currentmeet, DistrictTracker.meetschedule(ii).TypeofMeet, DistrictTracker.meetschedule(ii).NumberofRings, _
                                           DistrictTracker.meetschedule(ii).MaxpointsForFirst, DistrictTracker.meetschedule(ii).StandardOrModified, _
                                           DistrictTracker.meetschedule(ii).DividedByDivisions)
                ' The marked meet is copied into DistrictTracker.currentmeet; if several entries
                ' are marked YES, the last one in the array wins because the loop does not stop.
                If Trim(DistrictTracker.meetschedule(ii).Currentmeet) = "YES" Then
                    DistrictTracker.currentmeet.DistrictNumber = DistrictTracker.meetschedule(ii).DistrictNumber
                    DistrictTracker.currentmeet.DateScheduled = DistrictTracker.meetschedule(ii).DateScheduled
                    DistrictTracker.currentmeet.MeetDate = DistrictTracker.meetschedule(ii).MeetDate
                    DistrictTracker.currentmeet.MeetNumber = DistrictTracker.meetschedule(ii).MeetNumber
                    DistrictTracker.currentmeet.NumberofRings = DistrictTracker.meetschedule(ii).NumberofRings
                    DistrictTracker.currentmeet.StandardOrModified = DistrictTracker.meetschedule(ii).StandardOrModified
                    DistrictTracker.currentmeet.DateChanged = DistrictTracker.meetschedule(ii).DateChanged
                    DistrictTracker.currentmeet.DividedByDivisions = DistrictTracker.meetschedule(ii).DividedByDivisions
                    DistrictTracker.currentmeet.MaxpointsForFirst = DistrictTracker.meetschedule(ii).MaxpointsForFirst
                    DistrictTracker.currentmeet.TypeofMeet = DistrictTracker.meetschedule(ii).TypeofMeet
                    DistrictTracker.currentmeet.Currentmeet = DistrictTracker.meetschedule(ii).Currentmeet
                    DistrictTracker.currentmeet.DateScored = DistrictTracker.meetschedule(ii).DateScored
                    holdringnumber = CStr(DistrictTracker.meetschedule(ii).NumberofRings)
                End If
                ' Each scheduled number is blanked in the candidate list; e.g. with Junior-2
                ' scheduled, ComboBox3 later starts Junior-1, Junior-3.
                For jj = 0 To UBound(meetnumbers)
                    If meetnumbers(jj) = DistrictTracker.meetschedule(ii).MeetNumber Then meetnumbers(jj) = ""
                Next
            End If
        Next
        newmeetschedule.DistrictNumber = DistrictTracker.DistrictNumber
        DataGridView1.Refresh()
        DataGridView1.ClearSelection()
        ' Only entries with a meet number are added, so a non-empty first entry means grid row 0
        ' exists; deselecting its first cell keeps the grid from showing a row as picked.
        If DistrictTracker.meetschedule(0).MeetNumber <> "" Then
            Me.DataGridView1.Rows(0).Cells(0).Selected = False
        End If
        Me.TextBox2.Text = DistrictTracker.DistrictNumber
        If ComboBox3.Items.Count > 0 Then ComboBox3.Items.Clear()
        ' Only the unused numbers are offered, so a new meet cannot be given a number that the
        ' grid already shows.
        For ii = 0 To UBound(meetnumbers)
            If meetnumbers(ii) <> "" Then ComboBox3.Items.Add(meetnumbers(ii))
        Next
        Me.ComboBox2.Focus()
    End Sub

    ''' <summary>
    ''' Stores the edited or new meet, then re-reads the schedule to find the current meet and
    ''' publish its description.
    ''' </summary>
    Private Sub SetDistSubmitbtn_Click(sender As Object, _
        e As System.EventArgs) Handles SetDistSubmitbtn.Click
        Dim response As String
        Dim ii As Integer
        Dim nomeetchange As Integer = 0
        ' MsgBoxResult.Ok = 1, MsgBoxResult.Cancel = 2, MsgBoxResult.Yes = 6
        '---------------------------enter meets---------------------------------------------------
        newmeetschedule.DistrictNumber = DistrictTracker.DistrictNumber

        ' A non-zero result means checkentries already showed a message; the code after this If
        ' still runs, re-reading the schedule and clearing newmeetschedule.
        If checkentries() = 0 Then
            If holdringnumber = "" Then holdringnumber = "0"
            If selectedrow(0) <> -1 Then
                'datagridview meet row change
                If Trim(newmeetschedule.DateScored) <> "" Then
                    response = " This Meet has already been Scored  " & vbCrLf & _
                        "you want to change it?"
                    ' Yes keeps the score date and stores the changed meet, Cancel leads to a
                    ' second prompt that erases the scores, and No changes nothing.
                    Dim chngscored As MsgBoxResult = MsgBox(response, MsgBoxStyle.YesNoCancel, "Current Meeting Number ")
                    If chngscored = MsgBoxResult.Yes Then
                        'delete meetdata first else we are trying to insert the same meet again
                        '---- if type or Number or Date was blank then the last entered type/Number/Date was previously updated
                        holdmeettype = newmeetschedule.TypeofMeet
                        holdmeetnumber = newmeetschedule.MeetNumber
                        holdmeetdate = newmeetschedule.MeetDate
                        deletemeetscheduling(newmeetschedule.MeetNumber)
                        newmeetschedule.DateChanged = todate
                        insertmeetschedule(newmeetschedule)
                        Call initmeet()
                    End If
                    If chngscored = MsgBoxResult.Cancel Then
                        response = " This Meet has already been Scored  " & vbCrLf & _
                            " these scores will be ERASED" & vbCrLf & _
                            "do you really want to change it?"
                        Dim chngscored2 As MsgBoxResult = MsgBox(response, MsgBoxStyle.OkCancel, "Current Meeting Number ")
                        ' On OK the meet is reinserted with DateScored blank and
                        ' deleteallmeetpoints is called for its meet number.
                        If chngscored2 = MsgBoxResult.Ok Then
                            deletemeetscheduling(newmeetschedule.MeetNumber)
                            newmeetschedule.DateChanged = todate
                            newmeetschedule.DateScored = ""
                            holdmeettype = newmeetschedule.TypeofMeet
                            holdmeetnumber = newmeetschedule.MeetNumber
                            holdmeetdate = newmeetschedule.MeetDate
                            insertmeetschedule(newmeetschedule)
                            deleteallmeetpoints(newmeetschedule.MeetNumber)
                            Call initmeet()
                        End If
                    End If
                Else
                    If Not selectedrow(0) = -1 Then
                        holdmeettype = newmeetschedule.TypeofMeet
                        holdmeetnumber = newmeetschedule.MeetNumber
                        holdmeetdate = newmeetschedule.MeetDate
                        ' An unscored meet is replaced without prompting; the hold values make
                        ' saveoffreports run after the refresh.
                        newmeetschedule.DateChanged = todate
                        deletemeetscheduling(newmeetschedule.MeetNumber)
                        insertmeetschedule(newmeetschedule)
                        Call initmeet()
                    End If
                End If
            ElseIf selectedrow(0) = -1 Then
                For ii = 0 To UBound(DistrictTracker.meetschedule)
                    If DistrictTracker.meetschedule(ii).MeetNumber = newmeetschedule.MeetNumber Then
                        response = "meet number must not be a existing meet number"
                        MsgBox(response, MsgBoxStyle.OkOnly, "Meet Number")
                        nomeetchange = 1
                    End If
                Next
                ' Clearing the hold values keeps saveoffreports from running for a newly added
                ' meet.
                holdmeettype = ""
                holdmeetnumber = ""
                holdmeetdate = ""
                newmeetschedule.DateChanged = todate
                newmeetschedule.DateScored = ""
                insertmeetschedule(newmeetschedule)
                If Not selectedrow(1) = -1 Then
                    deletemeetscheduling(DistrictTracker.meetschedule(selectedrow(1)).Currentmeet)
                    insertmeetschedule(DistrictTracker.meetschedule(selectedrow(1)))
                End If
                Call initmeet()
            End If
        End If
        ' The array is read again so the search below sees the records just stored.
        retrievemeetscheduling(DistrictTracker.meetschedule)
        For ii = 0 To UBound(DistrictTracker.meetschedule)
            If DistrictTracker.meetschedule(ii).Currentmeet = "YES" Then Exit For
        Next
        ' When the loop finishes without Exit For, ii ends one past the bound, e.g. 11 for an
        ' 11-slot array, which means no meet is marked current.
        If ii > UBound(DistrictTracker.meetschedule) Then

            DistrictTracker.Meettext = ""
            DistrictTracker.Meettext = " You need to set up a current Meet in Administration " & vbCrLf & _
                 "before continuing"
            response = DistrictTracker.Meettext
            ' The warning is also written to the DistrictTracker and Administration forms so they
            ' show the same text.
            Administration.TextBox2.Text = DistrictTracker.Meettext

            DistrictTracker.TextBox1.Text = DistrictTracker.Meettext
            MsgBox(response, MsgBoxStyle.OkOnly, "Current Meeting Number ")
        Else
            ' For a meet typed "Junior" numbered Junior-3, this builds "the current Junior Meet
            ' Scheduled is Meet # Junior-3 on " followed by its date.
            DistrictTracker.Meettext = "the current " & DistrictTracker.meetschedule(ii).TypeofMeet & _
                " Meet Scheduled is Meet # " & DistrictTracker.meetschedule(ii).MeetNumber & " on " & DistrictTracker.meetschedule(ii).MeetDate
            Me.TextBox1.Text = DistrictTracker.Meettext
            DistrictTracker.TextBox1.Text = DistrictTracker.Meettext
            Administration.TextBox2.Text = DistrictTracker.Meettext
            DistrictTracker.currentmeet.DistrictNumber = DistrictTracker.meetschedule(ii).DistrictNumber
            DistrictTracker.currentmeet.DateScheduled = DistrictTracker.meetschedule(ii).DateScheduled
            DistrictTracker.currentmeet.MeetDate = DistrictTracker.meetschedule(ii).MeetDate
            DistrictTracker.currentmeet.MeetNumber = DistrictTracker.meetschedule(ii).MeetNumber
            DistrictTracker.currentmeet.NumberofRings = DistrictTracker.meetschedule(ii).NumberofRings
            DistrictTracker.currentmeet.StandardOrModified = DistrictTracker.meetschedule(ii).StandardOrModified
            DistrictTracker.currentmeet.DateChanged = DistrictTracker.meetschedule(ii).DateChanged
            DistrictTracker.currentmeet.DividedByDivisions = DistrictTracker.meetschedule(ii).DividedByDivisions
            DistrictTracker.currentmeet.MaxpointsForFirst = DistrictTracker.meetschedule(ii).MaxpointsForFirst
            DistrictTracker.currentmeet.TypeofMeet = DistrictTracker.meetschedule(ii).TypeofMeet
            DistrictTracker.currentmeet.Currentmeet = DistrictTracker.meetschedule(ii).Currentmeet
            DistrictTracker.currentmeet.DateScored = DistrictTracker.meetschedule(ii).DateScored
        End If
        ' Resetting the record here means the next submit starts from values read fresh by
        ' checkentries.
        newmeetschedule = Nothing
        DistrictTracker.dontrider = False

        nomeetchange = 0
        ' Runs only after an edit path filled holdmeetdate; the hold values are then cleared so a
        ' later submit does not repeat the call.
        If holdmeetdate <> "" Then Call saveoffreports(holdmeettype, holdmeetnumber, holdmeetdate)
        holdmeettype = ""
        holdmeetnumber = ""
        holdmeetdate = ""
    End Sub

    ''' <summary>
    ''' Copies the editors into newmeetschedule and returns 0, or shows a message, focuses the
    ''' missing field and returns 1; fields copied before a failure stay written.
    ''' </summary>
    Function checkentries() As Integer
        newmeetschedule.DateScored = Me.TextBox5.Text
        newmeetschedule.DateChanged = Me.TextBox6.Text
        newmeetschedule.MeetDate = Me.DateTimePicker2.Text
        If Not Me.ComboBox2.SelectedIndex = -1 Then
            newmeetschedule.NumberofRings = CInt(Me.ComboBox2.SelectedItem.ToString)
        Else
            Dim msg As String = "need a number of rings selected"
            MsgBox(msg, MsgBoxStyle.OkOnly, "Number of Rings")
            Me.ComboBox2.Focus()
            Return 1
        End If
        If Not Me.ComboBox3.SelectedIndex = -1 Then
            newmeetschedule.MeetNumber = Me.ComboBox3.SelectedItem.ToString
        Else
            Dim msg As String = "need a meet number selected"
            MsgBox(msg, MsgBoxStyle.OkOnly, "Meet Number")
            Me.ComboBox3.Focus()
            Return 1
        End If
        newmeetschedule.TypeofMeet = Gradetxtbx.Text
        ' The box must hold a number, because CInt raises an error on an empty or non-numeric
        ' value.
        If Not IsNumeric(Maxpointtxtbx.Text) Then
            Dim msg As String = "need the max points for first"
            MsgBox(msg, MsgBoxStyle.OkOnly, "Max Points")
            Me.Maxpointtxtbx.Focus()
            Return 1
        End If
        newmeetschedule.MaxpointsForFirst = CInt(Maxpointtxtbx.Text)
        ' And binds tighter than Or, so a date before today on an unscored meet is replaced with
        ' todate; e.g. yesterday's date on a new meet becomes the form's opening day.
        If (CDate(Me.DateTimePicker2.Text) < Now.Date) And Trim(newmeetschedule.DateScored) = "" Or _
            newmeetschedule.MeetDate = "NULL" Then newmeetschedule.MeetDate = todate

        If Not Me.ComboBox6.SelectedIndex = -1 Then
            newmeetschedule.StandardOrModified = Me.ComboBox6.SelectedItem.ToString
        Else
            newmeetschedule.StandardOrModified = "Standard"
        End If
        ' updatemeetcurrent is called only when another entry is already marked YES, and it runs
        ' here during validation, before any of the submit handler's prompts.
        If CheckBox1.Checked = True Then
            newmeetschedule.Currentmeet = "YES"
            For ii = 0 To UBound(DistrictTracker.meetschedule)
                If Trim(DistrictTracker.meetschedule(ii).Currentmeet) = "YES" Then
                    updatemeetcurrent()
                    Exit For
                End If
            Next
        Else
            newmeetschedule.Currentmeet = ""
        End If
        Return 0
    End Function

    Private Sub Exitbtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Exitbtn.Click
        Me.Dispose()
        Me.Close()
    End Sub

    Private Sub DateTimePicker2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker2.ValueChanged
        ' Keeps the working record's date in step with the picker, replacing the "NULL" marker set
        ' by initmeet.
        newmeetschedule.MeetDate = Me.DateTimePicker2.Text
    End Sub

    ''' <summary>
    ''' Loads the clicked row into the editors and records its index, switching the next submit to
    ''' edit mode.
    ''' </summary>
    Private Sub DataGridView1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick

        If e.RowIndex > -1 Then
            ' Mono raises CellClick before it moves the selection, so the clicked row is selected
            ' here, before the lines below read the selected row.
            DataGridView1.ClearSelection()
            DataGridView1.Rows(e.RowIndex).Selected = True
            ComboBox2.SelectedItem = CStr(DataGridView1.SelectedRows(0).Cells(7).Value)
            holdringnumber = CStr(DataGridView1.SelectedRows(0).Cells(7).Value)
            ComboBox6.SelectedItem = DataGridView1.SelectedRows(0).Cells(9).Value
            ' initmeet removed scheduled numbers from ComboBox3, so the row's own number is added
            ' back before it can be selected.
            ComboBox3.Items.Add(DataGridView1.SelectedRows(0).Cells(1).Value)
            ComboBox3.SelectedItem = DataGridView1.SelectedRows(0).Cells(1).Value
            TextBox2.Text = CStr(DataGridView1.SelectedRows(0).Cells(0).Value)
            ' A blank date cell leaves the picker unchanged, because CDate cannot convert an empty
            ' value.
            If Not Trim(CStr(DataGridView1.SelectedRows(0).Cells(2).Value)) = "" Then
                DateTimePicker2.Value = CDate(DataGridView1.SelectedRows(0).Cells(2).Value)
            End If
            TextBox6.Text = CStr(DataGridView1.SelectedRows(0).Cells(3).Value)
            TextBox5.Text = CStr(DataGridView1.SelectedRows(0).Cells(4).Value)
            Maxpointtxtbx.Text = CStr(DataGridView1.SelectedRows(0).Cells(8).Value)
            If Trim(CStr(DataGridView1.SelectedRows(0).Cells(5).Value)) = "YES" Then
                CheckBox1.Checked = True
            Else
                CheckBox1.Checked = False
            End If
            ' Set last, after the editors are filled, so the submit handler only sees an index
            ' once the row's values are loaded.
            selectedrow(0) = DataGridView1.SelectedRows(0).Index
        End If
    End Sub

    ''' <summary>
    ''' Removes the clicked meet and its riders, but only when no meet points exist for it.
    ''' </summary>
    Private Sub Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Deletebtn.Click
        Dim number As Integer = 0
        If selectedrow(0) <> -1 Then
            If DataGridView1.SelectedRows.Count = 0 Then
                MsgBox("invalid row selected", MsgBoxStyle.OkOnly, "Invalid Row")
                Exit Sub
            End If
            ' The count is read from number after the call; any value above zero blocks deletion.
            getnumbermeetpoints(CStr(DataGridView1.Rows(selectedrow(0)).Cells(1).Value), number)
            If number > 0 Then
                MsgBox("meet can not be deleted because it is already scored", MsgBoxStyle.OkOnly, "scored meet")
                Exit Sub
            Else
                ' The meet number from column 1 keys both deletes; initmeet then reloads the grid
                ' and frees that number in ComboBox3.
                deletemeetscheduling(CStr(DataGridView1.Rows(selectedrow(0)).Cells(1).Value))
                deletemeetriders(CStr(DataGridView1.Rows(selectedrow(0)).Cells(1).Value))
                Call initmeet()
            End If
        End If


    End Sub

    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged
        Dim parts() As String
        If Not Me.ComboBox3.SelectedIndex = -1 Then
            ' Splitting "Senior-4" on "-" gives "Senior", which checkentries later copies from
            ' Gradetxtbx into TypeofMeet.
            parts = Split(Me.ComboBox3.SelectedItem.ToString, "-")
            Me.Gradetxtbx.Text = parts(0)
            newmeetschedule.DistrictNumber = DistrictTracker.DistrictNumber
            Me.TextBox2.Text = DistrictTracker.DistrictNumber
        End If

    End Sub

    Private Sub ChangeDistrictbtn_Click(sender As Object, e As EventArgs) Handles ChangeDistrictbtn.Click
        ' The dialog is modal, so initmeet runs only after it closes and rebuilds the grid and
        ' district box.
        DistrictNumberDialog.ShowDialog()
        Call initmeet()
    End Sub
End Class
