''' <summary>The Reports screen's sheets, forms and lists, and the pages they write.</summary>
Public Class ReportsTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts on its own new database and
    ''' an empty working folder, and the relative "forms/..." paths below resolve inside that
    ''' folder.
    ''' </summary>
    Public Sub New()
        TestDatabase.Fresh()
    End Sub

    ''' <summary>
    ''' Show raises the form's Load event, so whatever the screen sets up on load is in place before
    ''' a test clicks its buttons.
    ''' </summary>
    Private Function OpenReports() As Reports
        Dim screen As New Reports
        screen.Show()
        Return screen
    End Function

    ''' <summary>The rows of a report page's table, each as its cells joined with "|".</summary>
    Public Shared Function Rows(ByVal page As String) As String()
        ' Only cells written in exactly this bold Arial size-2 markup count, so headings in other
        ' markup are skipped. The lazy group keeps each match to one cell when a row holds
        ' several.
        Dim cell As New Text.RegularExpressions.Regex("<td colspan=1 nowrap valign=TOP><font face=""Arial"" size=2><b>(.*?)</b></font></td>")
        ' Splitting on "<tr>" gives one chunk per table row. The chunk before the first row, and
        ' any row without a matching cell, is dropped, so the result holds data rows only, e.g.
        ' "9|Bell|...".
        Return File.ReadAllText(page).Split({"<tr>"}, StringSplitOptions.None).Where(Function(row) cell.IsMatch(row)) _
            .Select(Function(row) String.Join("|", cell.Matches(row).Cast(Of Text.RegularExpressions.Match).Select(Function(m) m.Groups(1).Value))).ToArray()
    End Function

    ''' <summary>A column of a page's table, in row order: the rider numbers of a class sheet by default.</summary>
    Private Function Numbers(ByVal page As String, Optional ByVal column As Integer = 1) As String()
        ' Class sheets put the rider number in the second cell, hence the default of 1. Judge
        ' sheets are read with column 0.
        Return Rows(page).Select(Function(row) row.Split("|"c)(column)).ToArray()
    End Function

    <Fact>
    Public Sub ClassSheetsListEachRingsRidersInNumberOrderWithJudgeSheets()
        ' Each string is "number lastname teamcode ring classes". "12 Avery 3 1 1 3" is Valley
        ' (team 3, division A), ring 1, classes 1 and 3. Class 1 ring 1 therefore holds 12, 9 and
        ' 21, which must come out in numeric order 9, 12, 21 rather than the text order 12, 21, 9.
        TestDatabase.CurrentMeet("Junior", "12 Avery 3 1 1 3", "9 Bell 3 1 1 2", "100 Cole 5 2 1 3", "21 Dunn 5 1 1")
        ' Judge team T1 is entered for division A and class 1, which the heading of judge1-A must
        ' then show.
        sqlcallsadmin.insertjudgeclasses("T1", "A", 1)
        Dim screen = OpenReports()
        screen.CreateClassbtn.PerformClick()
        Assert.Equal({"9", "12", "21"}, Numbers("forms/jrclass/class1-ring1.htm"))
        Assert.Equal({"100"}, Numbers("forms/jrclass/class1-ring2.htm"))
        Assert.Equal({"12"}, Numbers("forms/jrclass/class3-ring1.htm"))
        Assert.Contains("Class 1  Junior Class 1", File.ReadAllText("forms/jrclass/class1-ring1.htm"))
        ' No rider entered class 4, so no sheet is written for it.
        Assert.False(File.Exists("forms/jrclass/class4-ring1.htm"))
        ' Judge sheets split a class by division across both rings: Valley's 9 and 12 on A, Blue
        ' Ridge's 21 and 100 on B.
        Assert.Equal({"9", "12"}, Numbers("forms/jrclass/judge1-A.htm", 0))
        Assert.Contains("Division A  Judge team T1", File.ReadAllText("forms/jrclass/judge1-A.htm"))
        Assert.Equal({"21", "100"}, Numbers("forms/jrclass/judge1-B.htm", 0))
        Assert.Equal(" Class Sheets for Junior Event have been created", screen.TextBox2.Text)

        ' Judge sheets alone are made again from the same entries.
        File.Delete("forms/jrclass/judge1-A.htm")
        ' Only the judge sheet was deleted, so a page appearing again shows that this button alone
        ' rewrites it from the stored entries.
        screen.CreateJudgebtn.PerformClick()
        Assert.Equal({"9", "12"}, Numbers("forms/jrclass/judge1-A.htm", 0))
        screen.Close()
    End Sub

    <Fact>
    Public Sub ClassesMarkedRandomKeepTheirRidersOnTheirRingInShuffledOrder()
        TestDatabase.CurrentMeet("Senior", "12 Avery 3 1 1", "9 Bell 3 1 1", "100 Cole 5 2 1", "21 Dunn 5 1 1", "30 Eden 5 1 1 17")
        Dim screen = OpenReports()
        ' The handler is registered before the click because the randomclass dialog is modal and
        ' PerformClick does not return until it closes. The timer then fires inside the dialog's
        ' message loop. Checking item 0 is what marks class 1.
        OnNextForm("randomclass", Sub(dialog)
                                      Dim random = CType(dialog, randomclass)
                                      Assert.Equal(17, random.CheckedListBox1.Items.Count)
                                      random.CheckedListBox1.SetItemChecked(0, True)
                                      random.OK_Button.PerformClick()
                                  End Sub)
        screen.Randomizebtn.PerformClick()
        ' Marking is stored in randomevents, indexed by class number, as "X".
        Assert.Equal("X", randomevents(1).randomyes)
        Dim orders As New HashSet(Of String)
        ' With four riders there are 24 possible orders. Twelve runs make it very unlikely that a
        ' shuffle would keep producing the same order, so more than one distinct order is
        ' expected.
        For run = 1 To 12
            screen.CreateClassbtn.PerformClick()
            Dim ring1 = Numbers("forms/srclass/class1-ring1.htm")
            ' Whatever the order, the set of riders on ring 1 must not change. The sort here is by
            ' text, so "9" comes last.
            Assert.Equal({"12", "21", "30", "9"}, ring1.OrderBy(Function(n) n))
            orders.Add(String.Join(",", ring1))
            Assert.Equal({"100"}, Numbers("forms/srclass/class1-ring2.htm"))
        Next
        Assert.True(orders.Count > 1)
        Assert.True(orders.Any(Function(order) Not order.EndsWith(",12")), "the first rider is not always last")
        ' Class 17 was not checked, and its only rider is Eden.
        Assert.Equal({"30"}, Numbers("forms/srclass/class17-ring1.htm"))
        screen.Close()
    End Sub

    <Fact>
    Public Sub SlotFormsShowEachTeamsEntriesAndSlotsLeft()
        TestDatabase.CurrentMeet("Junior", "12 Avery 3 1 1 3", "9 Bell 3 1 1 2", "100 Cole 5 2 1")
        ' Oak Junior (team 7, division C) has no riders in the meet, which is what the missing
        ' slots7 page tests.
        sqlcallsadmin.AddTeam("Oak Junior", "7", "C", "4")
        Dim screen = OpenReports()
        ' Creating slot forms shows a question box that must be answered with Yes before the click
        ' can return.
        Screens.Answer("Yes")
        screen.CreateSlotbtn.PerformClick()
        Assert.Contains("Slot Form  Valley Junior  Division A", File.ReadAllText("forms/jrslot/slots3.htm"))
        Dim valley = Rows("forms/jrslot/slots3.htm")
        Assert.StartsWith("12|Avery,F12|X||X|", valley(0))
        ' Valley's riders 12 (classes 1 and 3) and 9 (classes 1 and 2) use 2, 1, 1 and 0 slots in
        ' classes 1 to 4. Each left figure makes used plus left equal 4.
        Assert.StartsWith("|Slots used|2|1|1|0|", valley(2))
        Assert.StartsWith("|Slots left|2|3|3|4|", valley(3))
        Assert.StartsWith("100|Cole,F100|X|", Rows("forms/jrslot/slots5.htm")(0))
        ' A team with no riders in the meet gets no form.
        Assert.False(File.Exists("forms/jrslot/slots7.htm"))
        ' The screen shows the first line of the CreateDate.txt file that slot creation leaves in
        ' forms.
        Assert.Equal(File.ReadAllLines("forms/CreateDate.txt")(0), screen.TextBox5.Text)
        Assert.Equal("Junior Slot Forms have been created", screen.TextBox2.Text)
        screen.Close()
    End Sub

    <Fact>
    Public Sub ListsHoldTheMeetsRidersTeamsAndCoaches()
        TestDatabase.CurrentMeet("Junior", "12 Avery 3 1 1", "9 Bell 3 1 1", "100 Cole 5 2 1")
        sqlcallsadmin.addacoach(New coach With {.FirstName = "Ann", .LastName = "Coachman", .Position = "Coach", .TeamCode = "5", .District = "4"})
        Dim screen = OpenReports()
        screen.CreateEvalbtn.PerformClick()
        screen.RiderNumbersAvailbtn.PerformClick()
        screen.RiderTeamsAvailbtn.PerformClick()
        screen.CreateAllTeamsAvailbtn.PerformClick()
        screen.CreateTeamsPresentbtn.PerformClick()
        screen.CreateAllCoachesAvailbtn.PerformClick()
        screen.CreateTeamLstbtn.PerformClick()
        Assert.True(File.Exists("forms/Misc/RiderEval.htm"))
        Dim numbers = File.ReadAllText("forms/Misc/RidersNumberAvailable.htm")
        ' Rider numbers must be listed as numbers: 9, 12, 100.
        Assert.True(numbers.IndexOf(">9<") < numbers.IndexOf(">12<") And numbers.IndexOf(">12<") < numbers.IndexOf(">100<"))
        Assert.Contains("Blue Ridge Junior", File.ReadAllText("forms/Misc/RidersTeamsAvailable.htm"))
        Assert.Contains("Valley Junior", File.ReadAllText("forms/Misc/AllTeamsAvailable.htm"))
        Dim present = File.ReadAllText("forms/Misc/MeetTeamsPresent.htm")
        Assert.Contains("Valley Junior", present)
        Assert.Contains("12,9", present)
        Assert.Contains("Coachman", File.ReadAllText("forms/Misc/AllCoaches.htm"))
        Assert.Contains("Avery", File.ReadAllText("forms/Misc/TeamLists.htm"))
        screen.Close()
    End Sub

    <Fact>
    Public Sub AvailableFormsListsThePagesMadeAndOpensTheOneChosen()
        ' A single entry is enough to make one class sheet and one judge sheet, even with no judge
        ' team stored.
        TestDatabase.CurrentMeet("Junior", "12 Avery 3 1 1")
        Dim screen = OpenReports()
        screen.CreateClassbtn.PerformClick()
        Dim listed As New List(Of String)
        Dim messages As New List(Of String)
        ' The answer is queued inside the dialog's handler, just before Open, because opening
        ' shows a message box that would block the click. Its text is captured in messages.
        OnNextForm("AvailableForms", Sub(dialog)
                                         Dim viewer = CType(dialog, AvailableForms)
                                         listed.AddRange(viewer.ListBox1.Items.Cast(Of String))
                                         viewer.ListBox1.SelectedIndex = 0
                                         Screens.Answer("OK", messages)
                                         viewer.Openbtn.PerformClick()
                                         viewer.Closebtn.PerformClick()
                                     End Sub)
        screen.DisplayFormbtn.PerformClick()
        ' Listed paths may use either separator, so they are normalized before comparing.
        Assert.Equal({"forms/jrclass/class1-ring1.htm", "forms/jrclass/judge1-A.htm"}, listed.Select(Function(page) page.Replace("\", "/")))
        ' No program here opens pages; the attempt is reported, not lost.
        Assert.Contains("Cannot read file from disk", messages.Single())
        screen.Close()
    End Sub
End Class
