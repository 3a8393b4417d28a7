''' <summary>Teams imported from an XML file through importxml and RiderNumberAssignment.</summary>
Public Class ImportTests
    Public Sub New()
        TestDatabase.Fresh()
        ' Every test starts with Data/teams.xml from the test output folder already read into the
        ' shared ImportingTeams arrays. Import and the export round trip below work from those
        ' arrays.
        exportxml.importxml(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data", "teams.xml"),
                            ImportingTeams.importteams, ImportingTeams.importcoaches, ImportingTeams.importriders)
    End Sub

    ''' <summary>Imports one team as its ImportingTeams row would: name, count, existing, add, Seq, Rand, Comp, file code.</summary>
    Private Sub Import(ParamArray row() As String)
        ' The row goes into the shared ImportingTeams.importdata before the screen is made. The
        ' tests find the team stored only after OK_Button is clicked.
        ImportingTeams.importdata = row
        Dim screen As New RiderNumberAssignment
        screen.Show()
        screen.OK_Button.PerformClick()
    End Sub

    Private Function Riders(ByVal teamcode As String) As String
        ' getteamriders writes into the grid's columns, so five are added first. The expected
        ' strings show that cell 1 holds the first name, cell 0 the last name, cell 2 the number
        ' and cell 3 the grade.
        Dim grid As New DataGridView With {.AllowUserToAddRows = False}
        For i = 1 To 5
            grid.Columns.Add("c" & i, "c" & i)
        Next
        sqlcallsadmin.getteamriders(teamcode, grid)
        Return String.Join(",", grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(1).Value & " " & r.Cells(0).Value & " " & r.Cells(2).Value & " " & r.Cells(3).Value))
    End Function

    Private Function TeamCode(ByVal name As String) As String
        Dim code As String = ""
        ' getoneteamcode returns through its second argument. A team that is not stored leaves
        ' code as "", and the warning test checks for that.
        sqlcallsadmin.getoneteamcode(name, code)
        Return code
    End Function

    <Fact>
    Public Sub NewTeamsAreStoredWithCodesCoachesAndNumberedRiders()
        ' Home Farm takes code 4, and Junior numbers 1 and 3 are taken before any import.
        sqlcallsadmin.AddTeam("Home Farm", "4", "A", "5")
        sqlcallsadmin.addarider(New rider With {.FirstName = "Old", .LastName = "Timer", .RiderNumber = "1", .Grade = "Junior", .TeamCode = "4"})
        sqlcallsadmin.addarider(New rider With {.FirstName = "New", .LastName = "Comer", .RiderNumber = "3", .Grade = "Junior", .TeamCode = "4"})

        ' Seq numbers the riders in order with the numbers still free in their grade.
        Import("Blue Ridge", "2", "", "N/A", "Yes", "No", "No", "3")
        ' The three imports are expected to get the codes 5, 6 and 7 in turn, not the codes given
        ' in the file (3, 7 and 9).
        Assert.Equal("5", TeamCode("Blue Ridge"))
        ' Seq trace: with Junior 1 and 3 taken, the free numbers in order are 2, then 4, so Jo
        ' gets 2 and Kim gets 4.
        Assert.Equal("Jo Smith 2 Junior,Kim Lee 4 Junior", Riders("5"))
        Dim coaches(10) As coach
        sqlcallsadmin.getallcoachs(coaches)
        ' The file's coach is stored under the new team code 5, not the file's code 3, and is the
        ' only coach.
        Assert.Equal("Ann Coach 5", coaches(0).FirstName & " " & coaches(0).LastName & " " & coaches(0).TeamCode)
        Assert.Null(coaches(1).LastName)

        ' Rand draws free numbers, none held by another rider of the same grade.
        Import("Valley Stables", "2", "", "N/A", "No", "Yes", "No", "7")
        Assert.Equal("6", TeamCode("Valley Stables"))
        ' Each rider string is "first last number grade", so field 2 is the number.
        Dim drawn = Riders("6").Split(","c).Select(Function(r) r.Split(" "c)(2)).ToArray()
        ' Only the first drawn number is checked against 1 to 4. It is kept in drawn(0) because
        ' the Comp step below must also avoid it.
        Assert.DoesNotContain(drawn(0), {"1", "2", "3", "4"})
        Assert.Equal(2, drawn.Length)

        ' Comp keeps the file's number when it is free in the grade (30), and numbers the rest.
        Import("Oak Hill", "2", "", "N/A", "", "", "Yes", "9")
        Assert.Equal("7", TeamCode("Oak Hill"))
        Dim kept = Riders("7").Split(","c).Select(Function(r) r.Split(" "c)(2)).ToArray()
        ' kept(1) is the second rider, whose file number 30 was free in Junior and so is kept.
        Assert.Equal("30", kept(1))
        Assert.DoesNotContain(kept(0), {"1", "2", "3", "4", drawn(0), "30"})
        ' getallridernumbers fills a 2 by 21 array: row 0 holds each rider's number and row 1 the
        ' grade in the same column.
        Dim numbers(1, 20) As String
        sqlcallsadmin.getallridernumbers(numbers)
        ' After all three imports, no Junior number may appear twice across the teams.
        Dim juniors = Enumerable.Range(0, UBound(numbers, 2) + 1).Where(Function(i) numbers(1, i) = "Junior").Select(Function(i) numbers(0, i)).ToList()
        Assert.Equal(juniors.Count, juniors.Distinct().Count())
    End Sub

    <Fact>
    Public Sub AnExistingTeamTakesTheNewRidersAndLeavesEveryStoredRiderAsItIs()
        ' Blue Ridge is already stored under code 12, while the file row gives it code 3.
        sqlcallsadmin.AddTeam("Blue Ridge", "12", "B", "5")
        sqlcallsadmin.addarider(New rider With {.FirstName = "Jo", .LastName = "Smith", .RiderNumber = "1", .Grade = "Junior", .TeamCode = "12"})
        ' Team code 4 is held by riders only. Pat Moss shows that Senior 1 does not block Junior
        ' 1, and Pat Other takes Junior 8, which Kim Lee's file number would clash with.
        sqlcallsadmin.addarider(New rider With {.FirstName = "Pat", .LastName = "Moss", .RiderNumber = "1", .Grade = "Senior", .TeamCode = "4"})
        sqlcallsadmin.addarider(New rider With {.FirstName = "Pat", .LastName = "Other", .RiderNumber = "8", .Grade = "Junior", .TeamCode = "4"})

        ' The row's existing column is "X", and the imported riders are expected under team 12
        ' rather than under a new code.
        Import("Blue Ridge", "2", "X", "No", "N/A", "N/A", "N/A", "3")
        ' Jo Smith keeps her stored number 1, not the file's 7; Kim Lee's 8 is taken, so she gets 2.
        Assert.Equal("Jo Smith 1 Junior,Kim Lee 2 Junior", Riders("12"))
        Assert.Equal("Pat Moss 1 Senior,Pat Other 8 Junior", Riders("4"))
        Dim coaches(10) As coach
        sqlcallsadmin.getallcoachs(coaches)
        ' The imported coach is expected with the existing code 12.
        Assert.Equal("12", coaches(0).TeamCode)
    End Sub

    <Fact>
    Public Sub AWarningKeepsTheScreenOpenWithItsImportData()
        Dim screen As New ImportingTeams
        ' The Seq, Rand and Comp columns are left blank, so no numbering option is chosen.
        screen.DataGridView1.Rows.Add("Blue Ridge", "2", "", "N/A", "", "", "", "3")
        Dim messages As New List(Of String)
        Screens.Answer("OK", messages)
        ' The first click has no row selected. The second, after row 0 is selected, brings the
        ' "Need at least one option" message, and each click's message is collected in messages.
        Raise(screen, "Importteambtn_Click", EventArgs.Empty)
        screen.DataGridView1.Rows(0).Selected = True
        Screens.Answer("OK", messages)
        Raise(screen, "Importteambtn_Click", EventArgs.Empty)
        Assert.Equal(2, messages.Count)
        Assert.Contains("Need at least one option", messages(1))
        Assert.NotNull(ImportingTeams.importteams)
        ' Nothing is stored for Blue Ridge, so getoneteamcode leaves the code empty.
        Assert.Equal("", TeamCode("Blue Ridge"))
        screen.Dispose()
    End Sub

    <Fact>
    Public Sub AnExportedFileImportsAsItWasAndABadFileIsReported()
        ' The name contains &, < and >, which XML has to escape; the round trip must return it
        ' exactly as written.
        ImportingTeams.importteams(0).teamname = "Smith & Sons <East>"
        Dim file = IO.Path.GetFullPath("export.xml")
        exportxml.writeexportxml(ImportingTeams.importteams, ImportingTeams.importcoaches, ImportingTeams.importriders, file)
        Dim teams(10) As team, coaches(10) As coach, riders(10) As rider
        exportxml.importxml(file, teams, coaches, riders)
        Assert.Equal("Smith & Sons <East>", teams(0).teamname)
        ' A coach slot with TeamCode "" was never filled. The file's two coaches come back for
        ' teams 3 and 7.
        Assert.Equal({"Ann 3", "Bo 7"}, coaches.Where(Function(one) one.TeamCode <> "").Select(Function(one) one.FirstName & " " & one.TeamCode))
        Assert.Equal(6, riders.Count(Function(one) one.TeamCode <> ""))

        ' NumberofTeam is not a number, so the import is expected to show a "could not be read"
        ' message, exactly one, rather than fail the test.
        IO.File.WriteAllText(file, "<ExtractTeam><NumberofTeam>many</NumberofTeam></ExtractTeam>")
        Dim messages As New List(Of String)
        Screens.Answer("OK", messages)
        exportxml.importxml(file, teams, coaches, riders)
        Assert.Contains("could not be read", messages.Single())
    End Sub

    <Fact>
    Public Sub CancellingTheFileDialogClosesTheScreenWithItsMessage()
        Dim admin = Global.DistrictTracker.My.MyProject.Forms.Administration
        admin.Show()
        Dim messages As New List(Of String)
        ' When the file dialog opens, its message is answered with OK and Cancel is pressed.
        OnNextForm("DialogForm", Sub(dialog)
                                     Screens.Answer("OK", messages)
                                     Press(dialog, "Cancel")
                                 End Sub)
        admin.ImportTeamsbtn.PerformClick()
        Assert.Contains("no file was chosen for import", messages.Single())
        ' Administration must be enabled again after the cancelled import.
        Assert.True(admin.Enabled)
        admin.Close()
    End Sub
End Class
