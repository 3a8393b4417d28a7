''' <summary>
''' The junior report pages that Reports calls, and the page writing that the senior pages in
''' srMiscForms share. Pages go under forms, relative to the current directory, like the pages of
''' commonreport.
''' </summary>
Module JrMiscForms
    ''' <summary>
    ''' Writes one page: the heading lines, then a table with the column heads and the rows.
    ''' </summary>
    Sub writepage(ByVal filename As String, ByVal headings As IEnumerable(Of String), ByVal columns() As String, ByVal rows As IEnumerable(Of String()))
        System.IO.Directory.CreateDirectory(System.IO.Path.GetDirectoryName(filename))
        Using sw As New System.IO.StreamWriter(filename)
            writetable(sw, headings, columns, rows)
        End Using
    End Sub

    ''' <summary>
    ''' Writes a page into an open writer. Cell text is HTML-encoded, so a team name with an
    ''' ampersand shows as written.
    ''' </summary>
    Sub writetable(ByVal sw As System.IO.StreamWriter, ByVal headings As IEnumerable(Of String), ByVal columns() As String, ByVal rows As IEnumerable(Of String()))
        sw.WriteLine("<!DOCTYPE html>" + vbCrLf + "<html><head><meta http-equiv=" + """Content-Type"" content=" + """text/html; charset=utf-8""></head><body>")
        For Each heading In headings
            sw.WriteLine("<p><font face=" + """Arial""" + " size=3><b>" + Net.WebUtility.HtmlEncode(heading) + "</b></font></p>")
        Next
        sw.WriteLine("<table border=" + """1""" + " width=100% >")
        sw.WriteLine("<tr><th>" + String.Join("</th><th>", columns) + "</th></tr>")
        For Each row In rows
            sw.WriteLine("<tr><td>" + String.Join("</td><td>", row.Select(Function(cell) Net.WebUtility.HtmlEncode(cell & ""))) + "</td></tr>")
        Next
        sw.WriteLine("</table>" + vbCrLf + "</body>" + vbCrLf + "</html>")
    End Sub

    ''' <summary>The line that names the district, the meet and its date on every page.</summary>
    Function meetheading(ByVal typeofmeet As String) As String
        Return "District " & currentmeet.DistrictNumber & "  " & typeofmeet & " Meet " & currentmeet.MeetNumber & "  " & currentmeet.MeetDate
    End Function

    ''' <summary>
    ''' One class sheet: the riders of a class in one ring, in the order given. The blank entries
    ''' the list carries are left out.
    ''' </summary>
    Sub writeclassform(ByVal folder As String, ByVal classname As String, ByVal classnumber As String, ByVal typeofmeet As String, ByVal orderedlist() As eventorder, ByVal ring As String)
        Dim rows As New List(Of String())
        For Each entry In orderedlist
            If entry.ridernumber <> "" Then
                rows.Add({CStr(rows.Count + 1), entry.ridernumber, entry.teamname, entry.teamdivision, entry.partner})
            End If
        Next
        writepage(folder & "/class" & classnumber & "-ring" & ring & ".htm",
                  {meetheading(typeofmeet), "Class " & classnumber & "  " & classname, "Ring " & ring},
                  {"Order", "Rider #", "Team", "Division", "Partner"}, rows)
    End Sub

    ''' <summary>
    ''' One judge sheet per class and division with riders entered: the judge team assigned to it
    ''' in JudgeAssignment, and the riders of that division in rider number order, with room for
    ''' the place and points. classes is jclasses or sclasses; class x is classes(x - 1), as in
    ''' Reports.createclassSheets.
    ''' </summary>
    Sub writejudgeforms(ByVal folder As String, ByVal classes As Array, ByVal typeofmeet As String)
        For x = 1 To classes.Length
            Dim oneclass = classes.GetValue(x - 1)
            If oneclass.classname <> "" Then
                For Each division In {"A", "B", "C", "D"}
                    Dim entries = riderorder.Where(Function(entry) entry.eventclass = x And entry.teamdivision = division And entry.ridernumber <> "") _
                                            .OrderBy(Function(entry) Val(entry.ridernumber)).ToList()
                    If entries.Count > 0 Then
                        Dim judgeteam As String = ""
                        sqlcallsadmin.getjudgeassignments(division, CInt(oneclass.classnumber), judgeteam)
                        writepage(folder & "/judge" & oneclass.classnumber & "-" & division & ".htm",
                                  {meetheading(typeofmeet), "Judge Sheet  Class " & oneclass.classnumber & "  " & oneclass.classname,
                                   "Division " & division & "  Judge team " & judgeteam},
                                  {"Rider #", "Team", "Ring", "Place", "Points"},
                                  entries.Select(Function(entry) New String() {entry.ridernumber, entry.teamname, entry.ring, "", ""}))
                    End If
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' One slot form per team of the meet: its available riders with the classes each is entered
    ''' in, then the slots the team has used and has left in each class (the class's entries per
    ''' team less those used). Also writes forms/CreateDate.txt, whose first line is when the forms
    ''' were made.
    ''' </summary>
    Sub writeslotforms(ByVal folder As String, ByVal classes As Array, ByVal typeofmeet As String)
        Dim shown = Enumerable.Range(0, classes.Length).Where(Function(i) classes.GetValue(i).classname <> "").ToList()
        Dim columns = {"Rider #", "Name"}.Concat(shown.Select(Function(i) CStr(classes.GetValue(i).classnumber))).ToArray()
        For Each team In MeetTeams.Where(Function(one) one.teamcode <> "" AndAlso MeetRiders.Any(Function(rider) rider.ridernumber <> "" And rider.teamcode = one.teamcode))
            Dim riders = MeetRiders.Where(Function(rider) rider.teamcode = team.teamcode And rider.lastname <> "" And rider.notavailable <> "X").ToList()
            Dim rows = riders.Select(Function(rider) {rider.ridernumber, rider.lastname}.Concat(shown.Select(Function(i) rider.classes(i + 1))).ToArray()).ToList()
            Dim used = shown.Select(Function(i) riders.Where(Function(rider) rider.classes(i + 1) = "X").Count()).ToList()
            rows.Add({"", "Slots used"}.Concat(used.Select(Function(count) CStr(count))).ToArray())
            rows.Add({"", "Slots left"}.Concat(shown.Select(Function(i, n) CStr(classes.GetValue(i).numberentries - used(n)))).ToArray())
            writepage(folder & "/slots" & team.teamcode & ".htm",
                      {meetheading(typeofmeet), "Slot Form  " & team.teamname & "  Division " & team.teamdivision}, columns, rows)
        Next
        System.IO.File.WriteAllText("forms/CreateDate.txt", Now.ToString & vbCrLf)
    End Sub

    Public Sub createjuniorslotform()
        writeslotforms("forms/jrslot", jclasses, "Junior")
    End Sub

    Public Sub createjrclassform(classname As String, classnumber As String, typeofmeet As String, orderedlist() As eventorder, ring As String)
        writeclassform("forms/jrclass", classname, classnumber, typeofmeet, orderedlist, ring)
    End Sub

    Public Sub makejrjudgeforms(classes() As juniorclass)
        writejudgeforms("forms/jrclass", classes, "Junior")
    End Sub

    Public Sub createJrIndvidualResults()
        writeindividualresults("forms/jrrpts", jclasses, "Junior")
    End Sub

    Public Sub createjrEndofSeason()
        writeendofseason("forms/jrrpts", jclasses, "Junior")
    End Sub

    ''' <summary>
    ''' Overall team standings for the season: each team's points in every scored meet of the
    ''' current meet's type, and their total, ranked by total within each division.
    ''' </summary>
    Public Sub createjuniorOverallStandings()
        Dim typeofmeet As String = currentmeet.TypeofMeet
        Dim riders = seasonriders(typeofmeet)
        Dim meets = DistrictTracker.meetschedule.Where(Function(meet) meet.TypeofMeet = typeofmeet AndAlso meet.MeetNumber <> "").OrderBy(Function(meet) meet.MeetNumber).ToList()
        Dim teams(10) As team
        sqlcallsadmin.getallteams(teams)
        Dim teampoints As New Dictionary(Of String, Double())
        For Each team In teams.Where(Function(one) one.teamcode <> "")
            teampoints(team.teamcode) = New Double(meets.Count) {}
        Next
        For m = 0 To meets.Count - 1
            Dim points = riderpoints(meetscores(meets(m).MeetNumber))
            For Each rider In points.Keys.Where(Function(number) riders.ContainsKey(number))
                If teampoints.ContainsKey(riders(rider).teamcode) Then teampoints(riders(rider).teamcode)(m) += points(rider).Sum()
            Next
        Next
        Dim rows As New List(Of String())
        For Each division In {"A", "B", "C", "D"}
            Dim ranked = teams.Where(Function(team) team.teamcode <> "" And team.teamdivision = division AndAlso riders.Values.Any(Function(rider) rider.teamcode = team.teamcode)) _
                              .OrderByDescending(Function(team) teampoints(team.teamcode).Sum()).ToList()
            Dim places = rankplaces(ranked.Select(Function(team) teampoints(team.teamcode).Sum()).ToList())
            For t = 0 To ranked.Count - 1
                Dim totals = teampoints(ranked(t).teamcode)
                rows.Add({division, CStr(places(t)), ranked(t).teamname}.Concat(totals.Take(meets.Count).Select(Function(total) CStr(total))) _
                         .Concat({CStr(totals.Sum())}).ToArray())
            Next
        Next
        writepage("forms/Misc/TeamOverallStandings.htm", {"District " & currentmeet.DistrictNumber & "  " & typeofmeet & " Overall Team Standings"},
                  {"Division", "Place", "Team"}.Concat(meets.Select(Function(meet) meet.MeetNumber)).Concat({"Total"}).ToArray(), rows)
    End Sub
End Module
