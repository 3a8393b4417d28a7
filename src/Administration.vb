''' <summary>
''' The administration screen: the current-meet banner, the horse list with its Add, Edit and
''' Lookup buttons, and the buttons that open the meet, import and judge screens.
''' </summary>
Public Class Administration
    ''' <summary>The text of the horse button pressed; AddHorse reads its mode from it.</summary>
    Public Shared btntype As String
    ''' <summary>The chosen horse as "ridernumber,horsename", as getonehorse reads it.</summary>
    Public Shared horserecord As String

    Private Sub Administration_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TextBox2.Text = DistrictTracker.Meettext
        loadhorses()
    End Sub

    Sub loadhorses()
        HorseGrid.Rows.Clear()
        sqlcallsadmin.gethorses(HorseGrid)
        HorseGrid.ClearSelection()
    End Sub

    ''' <summary>Reloads the current meet after a screen that may have changed or removed it.</summary>
    Sub reloadmeet()
        DistrictTracker.loadcurrentmeet()
        TextBox2.Text = DistrictTracker.Meettext
        DistrictTracker.TextBox1.Text = DistrictTracker.Meettext
    End Sub

    Private Sub Horsebtn_Click(sender As Object, e As EventArgs) Handles AddHorsebtn.Click, EditHorsebtn.Click, LookupHorsebtn.Click
        btntype = CType(sender, Button).Text
        If sender IsNot AddHorsebtn Then
            If HorseGrid.SelectedRows.Count = 0 Then
                MsgBox("Select a horse first", MsgBoxStyle.OkOnly, "Horses")
                Exit Sub
            End If
            horserecord = HorseGrid.SelectedRows(0).Cells(0).Value & "," & HorseGrid.SelectedRows(0).Cells(1).Value
        End If
        ' A new dialog each time: AddHorse reads its mode and record when it is made.
        DistrictTracker.showscreen(New AddHorse, Me)
        loadhorses()
    End Sub

    Private Sub MeetSchedulebtn_Click(sender As Object, e As EventArgs) Handles MeetSchedulebtn.Click
        DistrictTracker.showscreen(MeetSchedule, Me)
        reloadmeet()
    End Sub

    Private Sub ClearOneMeetbtn_Click(sender As Object, e As EventArgs) Handles ClearOneMeetbtn.Click
        DistrictTracker.showscreen(ClearOneMeet, Me)
        reloadmeet()
    End Sub

    Private Sub ImportTeamsbtn_Click(sender As Object, e As EventArgs) Handles ImportTeamsbtn.Click
        DistrictTracker.showscreen(ImportingTeams, Me)
    End Sub

    Private Sub JudgeAssignmentbtn_Click(sender As Object, e As EventArgs) Handles JudgeAssignmentbtn.Click
        DistrictTracker.showscreen(JudgeAssignment, Me)
    End Sub

    Private Sub Closebtn_Click(sender As Object, e As EventArgs) Handles Closebtn.Click
        Me.Close()
    End Sub
End Class
