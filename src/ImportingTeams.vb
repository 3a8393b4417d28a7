''' <summary>
''' Loads teams, coaches and riders from a chosen XML file into shared arrays, then lists each named
''' team in a grid where the user picks teams and per-team options. Load fills the arrays and the
''' first grid. Clicking a row already matched to a team code shows that team's riders in the second
''' grid, and clicking columns 4 to 6 toggles options. The import button copies each selected row's
''' first eight cells into the shared importdata array before showing the rider number assignment
''' dialog. Cancelling or finishing clears the shared arrays.
''' </summary>
Public Class ImportingTeams
    ''' <summary>
    ''' Each array has 11 slots (0 to 10). Being Shared, they outlive this form instance until they
    ''' are set to Nothing on close.
    ''' </summary>
    Public Shared importriders(10) As rider
    Public Shared importcoaches(10) As coach
    Public Shared importteams(10) As team
    ''' <summary>
    ''' Eight entries, matching grid columns 0 to 7, which are copied here per imported row.
    ''' </summary>
    Public Shared importdata(7) As String
    Dim importfilename As String = ""
    Private Sub ImportingTeams_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        exportxml.importxmldirectory(importfilename)
        ' If the filename is still empty after the directory call, the form closes before any
        ' import work is done.
        If importfilename = "" Then
            MsgBox("no file was chosen for import", , "No file picked")
            Me.Close()
            Exit Sub
        Else
            ImportFiletxtbx.Text = importfilename
        End If
        NumberRiderstxtbx.Text = 0
        NumberCoachestxtbx.Text = 0
        NumberTeamstxtbx.Text = 0
        exportxml.importxml(importfilename, importteams, importcoaches, importriders)
        putteamsonscreen(importteams)
        DataGridView1.ClearSelection()
        DataGridView2.Visible = False
    End Sub
    Private Sub putteamsonscreen(importteams() As team)
        Dim i As Integer
        Dim teamcode As String
        For i = 0 To UBound(importteams)
            ' Empty slots among the 11 have no team name and produce no row.
            If importteams(i).teamname <> "" Then
                teamcode = ""
                sqlcallsadmin.getoneteamcode(importteams(i).teamname, teamcode)
                ' An empty code means the lookup by name found no existing team, so the option
                ' cells start blank and can be edited. A found team gets "X" in column 2 and "N/A"
                ' options. Column 7 keeps the imported team code for matching riders.
                If teamcode = "" Then
                    DataGridView1.Rows.Add(importteams(i).teamname, importteams(i).numberridersavailable, "", "N/A", "", "", "", importteams(i).teamcode)
                Else
                    DataGridView1.Rows.Add(importteams(i).teamname, importteams(i).numberridersavailable, "X", "No", "N/A", "N/A", "N/A", importteams(i).teamcode)
                End If
            End If
        Next
    End Sub

    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        Dim cellvalue As String
        Dim showriders As Integer
        cellvalue = ""
        DataGridView2.Visible = False
        If e.RowIndex = -1 Then
            Exit Sub
        End If
        showriders = e.RowIndex
        cellvalue = DataGridView1.Rows(showriders).Cells(e.ColumnIndex).Value
        Dim j As Integer
        ' Rider lists are shown only for "X" rows, matching each rider's TeamCode against column
        ' 7.
        If DataGridView1.Rows(showriders).Cells(2).Value = "X" Then
            DataGridView2.Visible = True
            DataGridView2.Rows.Clear()
            DataGridView2.Refresh()
            For j = 0 To UBound(importriders)
                If importriders(j).TeamCode = DataGridView1.Rows(showriders).Cells(7).Value Then
                    DataGridView2.Rows.Add(importriders(j).LastName & "," & importriders(j).FirstName, importriders(j).RiderNumber)
                End If
            Next
            DataGridView2.ClearSelection()
        End If
        ' Only the option columns 4, 5 and 6 toggle; clicks elsewhere stop after the rider
        ' display.
        Select Case e.ColumnIndex
            Case 4, 5, 6
            Case Else
                Exit Sub
        End Select
        ' The cycle is blank to Yes, Yes to No, and No to Yes. "N/A" matches no branch, so rows of
        ' existing teams keep their N/A options.
        If cellvalue = "" Then
            cellvalue = "Yes"
            DataGridView1.Rows(showriders).Cells(e.ColumnIndex).Value = cellvalue
        ElseIf cellvalue = "Yes" Then
            cellvalue = "No"
            DataGridView1.Rows(showriders).Cells(e.ColumnIndex).Value = cellvalue
        ElseIf cellvalue = "No" Then
            cellvalue = "Yes"
            DataGridView1.Rows(showriders).Cells(e.ColumnIndex).Value = cellvalue
        End If
        ' Columns 4 and 5 exclude each other. For example, turning column 4 to Yes forces column 5
        ' to No. Turning either one to No leaves the other unchanged.
        If DataGridView1.Rows(showriders).Cells(4).Value = "Yes" And e.ColumnIndex = 4 Then
            DataGridView1.Rows(showriders).Cells(5).Value = "No"
        ElseIf DataGridView1.Rows(showriders).Cells(5).Value = "Yes" And e.ColumnIndex = 5 Then
            DataGridView1.Rows(showriders).Cells(4).Value = "No"
        End If
    End Sub
    Private Sub Cancelbtn_Click(sender As Object, e As EventArgs) Handles Cancelbtn.Click
        importriders = Nothing
        importcoaches = Nothing
        importteams = Nothing
        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub Importteambtn_Click(sender As Object, e As EventArgs) Handles Importteambtn.Click
        Dim selectedRowCount As Integer = DataGridView1.SelectedRows.Count
        ' A warning keeps the screen open with its import data, so the choice can be corrected.
        Dim missingoption As Boolean = False
        If selectedRowCount > 0 Then
        Else
            MsgBox("Need at least one team to be selected", , "Import Teams")
            Exit Sub
        End If
        For Each row As DataGridViewRow In DataGridView1.SelectedRows
            ' New teams need at least one option set. "X" rows are imported only while all three
            ' options are still "N/A", which the toggle never changes.
            If row.Cells(2).Value <> "X" Then
                If row.Cells(4).Value = "" And row.Cells(5).Value = "" And row.Cells(6).Value = "" Then
                    MsgBox("Need at least one option to be selected", , row.Cells(0).Value)
                    missingoption = True
                    Continue For
                Else
                    Dim i As Integer
                    ' The loop copies cells 0 to 7 (name, rider count, marker, the four option
                    ' columns and team code).
                    For i = 0 To UBound(importdata)
                        importdata(i) = row.Cells(i).Value
                    Next
                    RiderNumberAssignment.ShowDialog()
                    ' An imported team is not imported again when the screen stays open.
                    row.Selected = False
                End If
            Else
                If row.Cells(4).Value = "N/A" And row.Cells(5).Value = "N/A" And row.Cells(6).Value = "N/A" Then
                    Dim i As Integer
                    For i = 0 To UBound(importdata)
                        importdata(i) = row.Cells(i).Value
                    Next
                    RiderNumberAssignment.ShowDialog()
                    row.Selected = False
                Else
                    Continue For
                End If
            End If
        Next
        If missingoption Then Exit Sub
        ' The arrays are cleared only when every selected new team has an option, since a missing
        ' option exits above.
        importriders = Nothing
        importcoaches = Nothing
        importteams = Nothing
        Me.Close()
        Me.Dispose()
    End Sub
End Class
