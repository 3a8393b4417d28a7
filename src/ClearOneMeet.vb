''' <summary>
''' Shows every meet in DistrictTracker.meetschedule that has a MeetNumber in a grid, and records
''' the clicked row's meet number in meetnumber. On OK, after a Yes/No confirmation, it deletes that
''' meet's riders, points and schedule through sqlcallsadmin. It then reloads the schedule and
''' clears currentmeet.MeetNumber if that meet is no longer listed.
''' </summary>
Public Class ClearOneMeet
    Public meetnumber As String
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        DialogResult = System.Windows.Forms.DialogResult.OK
        ' An empty meetnumber means no row was clicked, so OK closes without deleting anything
        ' while still returning DialogResult.OK.
        If meetnumber <> "" Then
            Dim answer As Microsoft.VisualBasic.MsgBoxResult
            answer = MsgBox("Are You sure you want to delete this meet (" & meetnumber & ")?", MsgBoxStyle.YesNo, "Meet Deletion")
            If answer = MsgBoxResult.Yes Then
                'delete the meet the question named
                sqlcallsadmin.deleteonemeetriders(meetnumber)
                sqlcallsadmin.deleteonemeetpoints(meetnumber)
                sqlcallsadmin.deleteonemeetschedule(meetnumber)
                ' A fresh eleven-element array (indices 0 to 10) replaces the old schedule before
                ' retrievemeetscheduling refills it, so the deleted meet's entry is not carried
                ' over.
                DistrictTracker.meetschedule = New schedule(10) {}
                retrievemeetscheduling(DistrictTracker.meetschedule)
                ' For example, deleting meet 3 while currentmeet is meet 3 finds no match here, so
                ' the loop finishes and currentmeet.MeetNumber is cleared below.
                For scheduleindex As Integer = 0 To UBound(DistrictTracker.meetschedule, 1)
                    If currentmeet.MeetNumber = DistrictTracker.meetschedule(scheduleindex).MeetNumber Then
                        'meet still exists, continue
                        Dispose()
                        Close()
                        Exit Sub
                    End If
                Next
                currentmeet.MeetNumber = ""
            End If
        End If
        Dispose()
        Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Dispose()
        Close()
    End Sub

    Sub New()
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Dim schedulecount As Integer = 0
        DataGridView1.ClearSelection()
        ' The loop stops at UBound minus one, so the array's last element is never listed.
        For schedulecount = 0 To UBound(DistrictTracker.meetschedule, 1) - 1
            'check if it's a blank row, If not display, 
            If DistrictTracker.meetschedule(schedulecount).MeetNumber <> "" Then
                ' Cells are added in this column order, which puts MeetNumber in column 1 for
                ' CellClick to read.
                DataGridView1.Rows.Add(DistrictTracker.meetschedule(schedulecount).DistrictNumber, DistrictTracker.meetschedule(schedulecount).MeetNumber, DistrictTracker.meetschedule(schedulecount).MeetDate, DistrictTracker.meetschedule(schedulecount).DateChanged, DistrictTracker.meetschedule(schedulecount).DateScored, DistrictTracker.meetschedule(schedulecount).Currentmeet, DistrictTracker.meetschedule(schedulecount).TypeofMeet, DistrictTracker.meetschedule(schedulecount).NumberofRings, DistrictTracker.meetschedule(schedulecount).MaxpointsForFirst, DistrictTracker.meetschedule(schedulecount).StandardOrModified, DistrictTracker.meetschedule(schedulecount).DividedByDivisions)
            End If
        Next schedulecount
    End Sub

    Private Sub DataGridView1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        ' Mono raises CellClick before it moves the selection, so the clicked row is selected first.
        If e.RowIndex > -1 Then
            DataGridView1.ClearSelection()
            DataGridView1.Rows(e.RowIndex).Selected = True
        End If
        If DataGridView1.SelectedRows.Count > 0 Then
            ' Cells(1) is the MeetNumber column filled by the constructor.
            meetnumber = DataGridView1.SelectedRows(0).Cells(1).Value
        End If
    End Sub
End Class
