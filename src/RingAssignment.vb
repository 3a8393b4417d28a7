''' <summary>
''' Gives each team of the meet a ring, from 1 to the meet's number of rings. The ring goes on the
''' team in MeetTeams and on every class ring of its riders, in MeetRiders and in TblMeetRiders,
''' where getteamrings finds it. ringresult tells the scheduling screen whether it was cancelled.
''' </summary>
Public Class RingAssignment
    Public ringresult As DialogResult

    Private Sub RingAssignment_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ringresult = DialogResult.None
        RingColumn.Items.Clear()
        For ring = 1 To Math.Max(currentmeet.NumberofRings, 1)
            RingColumn.Items.Add(CStr(ring))
        Next
        RingGrid.Rows.Clear()
        For Each team In MeetTeams
            If team.teamcode <> "" Then
                RingGrid.Rows.Add(team.teamname, team.teamdivision, If(RingColumn.Items.Contains(Trim(team.ring)), Trim(team.ring), "1"), team.teamcode)
            End If
        Next
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        ' The ring being edited is committed first; a ring that still comes back blank is not saved.
        RingGrid.EndEdit()
        For Each row As DataGridViewRow In RingGrid.Rows
            Dim ring As String = row.Cells(2).Value
            If Trim(ring) = "" Then Continue For
            For t = 0 To UBound(MeetTeams)
                If MeetTeams(t).teamcode = row.Cells(3).Value Then MeetTeams(t).ring = ring
            Next
            For r = 0 To UBound(MeetRiders)
                If MeetRiders(r).teamcode = row.Cells(3).Value And MeetRiders(r).ridernumber <> "" Then
                    For k = 1 To 20
                        MeetRiders(r).classring(k) = ring
                    Next
                    delemeetrider(MeetRiders(r))
                    insertmeetrider(MeetRiders(r))
                End If
            Next
        Next
        ringresult = DialogResult.OK
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        ringresult = DialogResult.Cancel
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
