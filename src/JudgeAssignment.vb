''' <summary>
''' Lets the user assign judge teams to the class columns of four division rows and saves the
''' result. On load it lists each team with its judges' names, fills the grid from stored
''' assignments and writes each division's letter into column 18. Picking a team in the list stores
''' its label in holdjudge, and clicking a grid cell then copies that label into the cell. OK
''' rewrites each division's stored assignments from the grid row whose column 18 holds its letter,
''' so those letters must be in place before saving.
''' </summary>
Public Class JudgeAssignment
    Public Shared tabcontrolselected As TabPage
    Dim currentrow As Integer
    ''' <summary>
    ''' Index of the list item currently checked, or -1 before any team has been picked.
    ''' </summary>
    Dim holdindex As Integer
    ''' <summary>
    ''' Team label that the next grid click writes into a cell.
    ''' </summary>
    Dim holdjudge As String
    ''' <summary>
    ''' In judgeteams, row 0 holds the first judge id, row 1 the second judge id and row 2 the team
    ''' label, with columns 0 to 10 for up to 11 teams; alljudges is the lookup used to turn ids
    ''' into names.
    ''' </summary>
    Dim judgeteams(2, 10) As String, alljudges(10) As Judge

    Private Sub JudgeAssignment_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim x, i As Integer
        Dim judgeclasses(1, 25) As String
        TextBox1.Text = " select the team to judge then click on the division/event you want them to judge"

        Label1.Text = "Region: " & DistrictTracker.currentmeet.DistrictNumber
        ' Sets up the read-only numbered class columns 1 to 17 and points the 17 pictures at the
        ' class images.
        loadjsclasses(sclasses, DivisionJudges, Aclass1pic, Aclass2pic, Aclass3pic, Aclass4pic, Aclass5pic, Aclass6pic, Aclass7pic, Aclass8pic, Aclass9pic, Aclass10pic, Aclass11pic, Aclass12pic, Aclass13pic, Aclass14pic, Aclass15pic, Aclass16pic, Aclass17pic)
        holdindex = -1
        CheckedListBox1.Items.Clear()
        CheckedListBox1.Refresh()
        DivisionJudges.Rows.Clear()
        DivisionJudges.Refresh()
        DivisionJudges.Rows.Add("Division A")
        DivisionJudges.Rows.Add("Division B")
        DivisionJudges.Rows.Add("Division C")
        DivisionJudges.Rows.Add("Division D")
        getjudgeteams(judgeteams)
        getalljudges(alljudges)
        For i = 0 To UBound(judgeteams, 2)
            holdjudge = ""
            ' Team slots with a blank label are left out of the list.
            If judgeteams(2, i) <> "" Then
                For x = 0 To UBound(alljudges)
                    If Trim(judgeteams(0, i)) = Trim(alljudges(x).JudgeId) Then
                        holdjudge = alljudges(x).FirstName & " " & alljudges(x).LastName
                    End If
                Next
                For x = 0 To UBound(alljudges)
                    ' The second judge is optional, so "/" and a name are added only when its id
                    ' is not blank.
                    If Trim(judgeteams(1, i)) = Trim(alljudges(x).JudgeId) And Trim(judgeteams(1, i)) <> "" Then
                        holdjudge = holdjudge & "/" & alljudges(x).FirstName & " " & alljudges(x).LastName
                    End If
                Next
                ' Items read as label-names, for example "T3-First Last/Other Name"; the selection
                ' handler splits on "-" to get the label back.
                CheckedListBox1.Items.Add(judgeteams(2, i) & "-" & holdjudge)
            End If
        Next
        ' No team is picked yet, so a class clicked now stays blank.
        holdjudge = ""

        Try

            ' ReDim gives a fresh empty array for each division, so entries from the previous
            ' division cannot leak into this row.
            ReDim judgeclasses(1, 25)
            getjudgeclasses(judgeclasses, "A")
            For i = 0 To UBound(judgeclasses, 2)
                If judgeclasses(1, i) <> "" Then
                    ' Entry i holds the team label in index 0 and the class number in index 1, and
                    ' that number is used directly as the cell index; for example ("T3", "5") puts
                    ' T3 in class column 5 of the Division A row.
                    DivisionJudges.Rows(0).Cells(CInt(judgeclasses(1, i))).Value = judgeclasses(0, i)
                End If
            Next

            ReDim judgeclasses(1, 25)
            getjudgeclasses(judgeclasses, "B")
            For i = 0 To UBound(judgeclasses, 2)
                If judgeclasses(1, i) <> "" Then
                    DivisionJudges.Rows(1).Cells(CInt(judgeclasses(1, i))).Value = judgeclasses(0, i)
                End If
            Next

            ReDim judgeclasses(1, 25)
            getjudgeclasses(judgeclasses, "C")
            For i = 0 To UBound(judgeclasses, 2)
                If judgeclasses(1, i) <> "" Then
                    DivisionJudges.Rows(2).Cells(CInt(judgeclasses(1, i))).Value = judgeclasses(0, i)
                End If
            Next

            ReDim judgeclasses(1, 25)
            getjudgeclasses(judgeclasses, "D")
            For i = 0 To UBound(judgeclasses, 2)
                If judgeclasses(1, i) <> "" Then
                    DivisionJudges.Rows(3).Cells(CInt(judgeclasses(1, i))).Value = judgeclasses(0, i)
                End If
            Next

        Catch ex As Exception

        End Try

        ' These letters are the key updatejudgesclasses uses to find each division's row when
        ' saving.
        Me.DivisionJudges.Rows(0).Cells(18).Value = "A"
        Me.DivisionJudges.Rows(1).Cells(18).Value = "B"
        Me.DivisionJudges.Rows(2).Cells(18).Value = "C"
        Me.DivisionJudges.Rows(3).Cells(18).Value = "D"
    End Sub
    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        ' Each call clears and rewrites only its own division, so the order of the four calls does
        ' not matter.
        updatejudgesclasses(DivisionJudges, "A")
        updatejudgesclasses(DivisionJudges, "B")
        updatejudgesclasses(DivisionJudges, "C")
        updatejudgesclasses(DivisionJudges, "D")
        Me.Dispose()
        Me.Close()
    End Sub
    Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Dispose()
        Me.Close()
    End Sub

    Sub loadjsclasses(ByVal sclasses() As seniorclass, ByRef Datagridview1 As DataGridView, ByRef class1pic As PictureBox, ByRef class2pic As PictureBox, ByRef class3pic As PictureBox, ByRef class4pic As PictureBox, ByRef class5pic As PictureBox, ByRef class6pic As PictureBox, ByRef class7pic As PictureBox, ByRef class8pic As PictureBox, ByRef class9pic As PictureBox, ByRef class10pic As PictureBox, ByRef class11pic As PictureBox, ByRef class12pic As PictureBox, ByRef class13pic As PictureBox, ByRef class14pic As PictureBox, ByRef class15pic As PictureBox, ByRef class16pic As PictureBox, ByRef class17pic As PictureBox)
        Dim car, search, files() As String
        Dim localfound As Boolean = False
        Dim x, i As Integer
        car = ""
        ' Class images are first looked for directly in the labelfiles folder under the current
        ' directory.
        car = CurDir() & ("\labelfiles")
        files = System.IO.Directory.GetFiles(car)
        For Each search In files
            For x = 0 To UBound(sclasses)
                ' A match here adds the "form" prefix to that class's picname, so its picture
                ' later loads the form file.
                If Trim(search) = car & "\form" & Trim(sclasses(x).picname) Then
                    sclasses(x).picname = "form" & Trim(sclasses(x).picname)
                    localfound = True
                    Exit For
                End If
            Next
        Next
        ' The Senior subfolder is searched only when nothing matched in labelfiles; a match there
        ' stops the search and leaves picname unchanged.
        If Not localfound Then
            car = car & "\Senior"
            files = System.IO.Directory.GetFiles(car)
            For Each search In files
                For x = 0 To UBound(sclasses)
                    If Trim(search) = car & "\form" & sclasses(x).picname Then
                        localfound = True
                        Exit For
                    End If
                Next
                If localfound Then
                    Exit For
                End If
            Next
        End If
        ' car now ends in whichever folder was searched last, with a trailing backslash ready for
        ' the file names.
        car = car & "\"


        ' Column i shows the class whose picture is sclasses(i-1); being read-only, its cells
        ' change only through the cell-click handler.
        For i = 1 To 17
            Datagridview1.Columns(i).ReadOnly = True
            Datagridview1.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Datagridview1.Columns(i).Resizable = DataGridViewTriState.NotSet
            Datagridview1.Columns(i).HeaderText = i
        Next
        class1pic.ImageLocation = car & sclasses(0).picname
        class2pic.ImageLocation = car & sclasses(1).picname
        class3pic.ImageLocation = car & sclasses(2).picname
        class4pic.ImageLocation = car & sclasses(3).picname
        class5pic.ImageLocation = car & sclasses(4).picname
        class6pic.ImageLocation = car & sclasses(5).picname
        class7pic.ImageLocation = car & sclasses(6).picname
        class8pic.ImageLocation = car & sclasses(7).picname
        class9pic.ImageLocation = car & sclasses(8).picname
        class10pic.ImageLocation = car & sclasses(9).picname
        class11pic.ImageLocation = car & sclasses(10).picname
        class12pic.ImageLocation = car & sclasses(11).picname
        class13pic.ImageLocation = car & sclasses(12).picname
        class14pic.ImageLocation = car & sclasses(13).picname
        class15pic.ImageLocation = car & sclasses(14).picname
        class16pic.ImageLocation = car & sclasses(15).picname
        class17pic.ImageLocation = car & sclasses(16).picname

    End Sub
    Sub updatejudgesclasses(ByVal DivisionJudges As DataGridView, ByVal division As String)
        Dim a, b As Integer
        For a = 0 To 3
            ' Finds the grid row whose column 18 holds this division's letter.
            If division = DivisionJudges.Rows(a).Cells(18).Value Then
                Exit For
            End If
        Next
        ' Stored rows are cleared first, so a cell blanked in the grid is also dropped from
        ' storage.
        clearjudgeclasses(division)
        For b = 1 To 17
            If DivisionJudges.Rows(a).Cells(b).Value <> "" Then
                ' The column number b is saved as the class number, the same value the load step
                ' turns back into a cell index.
                insertjudgeclasses(DivisionJudges.Rows(a).Cells(b).Value, division, b)
            End If
        Next

    End Sub
    Private Sub CheckedListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CheckedListBox1.SelectedIndexChanged
        Dim newcar() As String
        ' On the first pick there is no earlier item to uncheck.
        If holdindex = -1 Then
            holdindex = CheckedListBox1.SelectedIndex
            CheckedListBox1.SetItemChecked(holdindex, True)
            ' Only the text before the first "-" is kept, so "T3-First Last/Other Name" gives
            ' holdjudge "T3".
            newcar = Split(CheckedListBox1.SelectedItem.ToString, "-")
            holdjudge = Trim(newcar(0))
            Exit Sub
        Else
            ' Unchecking the earlier item keeps at most one team checked at a time.
            CheckedListBox1.SetItemChecked(holdindex, False)
            holdindex = CheckedListBox1.SelectedIndex
            CheckedListBox1.SetItemChecked(holdindex, True)
            newcar = Split(CheckedListBox1.SelectedItem.ToString, "-")
            holdjudge = Trim(newcar(0))
        End If
    End Sub

    Private Sub DivisionJudges_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DivisionJudges.CellContentClick
        ' Skips the header row (index -1) and column 0, which holds the division name.
        If e.RowIndex <> -1 And e.ColumnIndex <> 0 Then
            DivisionJudges.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = holdjudge
        End If
    End Sub

End Class
