''' <summary>Judge teams assigned to classes and divisions on the JudgeAssignment screen.</summary>
Public Class JudgeAssignmentTests
    Public Sub New()
        TestDatabase.Fresh()
        sqlcallsadmin.addajudge(New Judge With {.JudgeId = "1", .FirstName = "Ann", .LastName = "Lee"})
        sqlcallsadmin.addajudge(New Judge With {.JudgeId = "2", .FirstName = "Bo", .LastName = "Diaz"})
        sqlcallsadmin.addajudge(New Judge With {.JudgeId = "3", .FirstName = "Cy", .LastName = "Ng"})
        ' T1 pairs judges 1 and 2; T2 has judge 3 and an empty second judge.
        sqlcallsadmin.insertjudgeteams("T1", "1", "2")
        sqlcallsadmin.insertjudgeteams("T2", "3", "")
    End Sub

    ''' <summary>Opens the screen from Administration, lets the test work it, and presses Update.</summary>
    Private Function Assign(ByVal work As Action(Of JudgeAssignment)) As List(Of String)
        Dim admin = Global.DistrictTracker.My.MyProject.Forms.Administration
        admin.Show()
        Dim teams As New List(Of String)
        ' The handler runs when the screen opens. It records the team labels, lets the test work
        ' the screen, and presses OK before Assign returns.
        OnNextForm("JudgeAssignment", Sub(screen)
                                          Dim judges = CType(screen, JudgeAssignment)
                                          teams.AddRange(judges.CheckedListBox1.Items.Cast(Of String))
                                          work(judges)
                                          judges.OK_Button.PerformClick()
                                      End Sub)
        admin.JudgeAssignmentbtn.PerformClick()
        admin.Close()
        Return teams
    End Function

    Private Sub ClickClass(ByVal screen As JudgeAssignment, ByVal division As Integer, ByVal classnumber As Integer)
        ' DataGridViewCellEventArgs takes the column first and then the row, so the class is the
        ' column and the division is the row (0 to 3 read back as A to D).
        Raise(screen, "DivisionJudges_CellContentClick", New DataGridViewCellEventArgs(classnumber, division))
    End Sub

    Private Function Saved(ByVal division As String) As String
        Dim classes(1, 25) As String
        ' getjudgeclasses fills a 2 by 26 array for one division, with the team in row 0 and the
        ' class in row 1. Slots with no class are skipped, which gives strings like "T1:1,T2:2".
        sqlcallsadmin.getjudgeclasses(classes, division)
        Dim found As New List(Of String)
        For i = 0 To 25
            If classes(1, i) <> "" Then found.Add(classes(0, i) & ":" & classes(1, i))
        Next
        Return String.Join(",", found)
    End Function

    <Fact>
    Public Sub AssignmentsAreSavedAndShownAgain()
        Dim teams = Assign(Sub(screen)
                               ' This click on class 5 comes before any team is selected, and the
                               ' saved result shows it assigns nothing.
                               ClickClass(screen, 0, 5)
                               screen.CheckedListBox1.SelectedIndex = 0
                               ClickClass(screen, 0, 1)
                               ClickClass(screen, 2, 17)
                               screen.CheckedListBox1.SelectedIndex = 1
                               ClickClass(screen, 0, 2)
                               ClickClass(screen, 3, 9)
                           End Sub)
        ' Each label is the team name, a dash and its judges joined by "/"; T2 has only one judge.
        Assert.Equal({"T1-Ann Lee/Bo Diaz", "T2-Cy Ng"}, teams)
        Assert.Equal("T1:1,T2:2", Saved("A"))
        ' Row 1, division B, was never clicked.
        Assert.Equal("", Saved("B"))
        Assert.Equal("T1:17", Saved("C"))
        Assert.Equal("T2:9", Saved("D"))

        ' Opening again shows the saved teams; an Update then replaces division A's assignments.
        Dim shown As String = ""
        Assign(Sub(screen)
                   ' Row 0 cell 1 and row 3 cell 9 are expected to show the saved T1 and T2 when
                   ' the screen opens again.
                   shown = screen.DivisionJudges.Rows(0).Cells(1).Value & screen.DivisionJudges.Rows(3).Cells(9).Value
                   screen.CheckedListBox1.SelectedIndex = 1
                   ClickClass(screen, 0, 1)
                   ' Blanking class 2 drops T2:2, and the click on class 1 with T2 selected
                   ' replaces T1, so division A ends up as just T2:1.
                   screen.DivisionJudges.Rows(0).Cells(2).Value = ""
               End Sub)
        Assert.Equal("T1T2", shown)
        Assert.Equal("T2:1", Saved("A"))
        ' Divisions C and D were not touched on the second visit and keep their assignments.
        Assert.Equal("T1:17", Saved("C"))
        Assert.Equal("T2:9", Saved("D"))
    End Sub
End Class
