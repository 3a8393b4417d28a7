''' <summary>
''' The senior report pages that Reports and commonreport call. They share the page writing of
''' JrMiscForms.
''' </summary>
Module srMiscForms
    ''' <summary>One meet of a rider: place, points and class for each class slot.</summary>
    Structure meetscore
        Dim place() As String
        Dim points() As Double
        Dim classes() As String
    End Structure

    Structure individteam
        Dim ridernumber As String
        Dim riderfirstname As String
        Dim riderlastname As String
        Dim teamcode As String
        Dim teamname As String
        Dim teamdivision As String
        Dim meets() As meetscore
    End Structure

    Structure teamscore
        Dim teamcode As String
        Dim teamname As String
        Dim teamdivision As String
        Dim meettotals As Double
        Dim meet() As Double
    End Structure

    ''' <summary>Orders largest first.</summary>
    Public Class myReverserClass
        Implements IComparer
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Return New CaseInsensitiveComparer().Compare(y, x)
        End Function
    End Class

    Public Sub createseniorslotform()
        writeslotforms("forms/srslot", sclasses, "Senior")
    End Sub

    Public Sub createsrclassform(classname As String, classnumber As String, typeofmeet As String, orderedlist() As eventorder, ring As String)
        writeclassform("forms/srclass", classname, classnumber, typeofmeet, orderedlist, ring)
    End Sub

    Public Sub makesrjudgeforms(classes() As seniorclass)
        writejudgeforms("forms/srclass", classes, "Senior")
    End Sub

    Public Sub createSrIndvidualResults()
        writeindividualresults("forms/srrpts", sclasses, "Senior")
    End Sub

    Public Sub createsrEndofSeason()
        writeendofseason("forms/srrpts", sclasses, "Senior")
    End Sub

    ''' <summary>A meet's judge cards as getmeetpoints loads them, every cell with its entry arrays.</summary>
    Function meetscores(ByVal meetnumber As String) As scoring(,,)
        Dim scores(20, 3, 4) As scoring
        For c = 0 To 20
            For j = 0 To 3
                For d = 0 To 4
                    ReDim scores(c, j, d).RiderNumber(maxaccumdentries)
                    ReDim scores(c, j, d).entryplace(maxaccumdentries)
                    ReDim scores(c, j, d).entrytied(maxaccumdentries)
                    ReDim scores(c, j, d).entrypoints(maxaccumdentries)
                    ReDim scores(c, j, d).entrytime(maxaccumdentries)
                    ReDim scores(c, j, d).entrypenalty(maxaccumdentries)
                    ReDim scores(c, j, d).entrytotaltime(maxaccumdentries)
                Next
            Next
        Next
        schedulesqlcalls.getmeetpoints(scores, meetnumber)
        Return scores
    End Function

    ''' <summary>
    ''' The points of each rider number in one class and division: the points on the judges'
    ''' cards (judge 1 up) that name the rider, added up. Card 0 only marks the class as scored,
    ''' as the placing reports read it.
    ''' </summary>
    Function cardpoints(ByVal scores(,,) As scoring, ByVal classnumber As Integer, ByVal division As Integer) As Dictionary(Of String, Double)
        Dim points As New Dictionary(Of String, Double)
        For j = 1 To UBound(scores, 2)
            Dim card = scores(classnumber, j, division)
            If card.RiderNumber Is Nothing Then Continue For
            For k = 0 To UBound(card.RiderNumber)
                If card.RiderNumber(k) <> "" Then
                    points(card.RiderNumber(k)) = If(points.ContainsKey(card.RiderNumber(k)), points(card.RiderNumber(k)), 0) + Val(card.entrypoints(k))
                End If
            Next
        Next
        Return points
    End Function

    ''' <summary>Each rider number's points in a meet, class by class (0 to 20), all divisions together.</summary>
    Function riderpoints(ByVal scores(,,) As scoring) As Dictionary(Of String, Double())
        Dim points As New Dictionary(Of String, Double())
        For c = 1 To UBound(scores, 1)
            For d = 0 To UBound(scores, 3)
                For Each entry In cardpoints(scores, c, d)
                    If Not points.ContainsKey(entry.Key) Then points(entry.Key) = New Double(20) {}
                    points(entry.Key)(c) += entry.Value
                Next
            Next
        Next
        Return points
    End Function

    ''' <summary>
    ''' The places of totals sorted largest first: equal totals share a place, and the next
    ''' place counts them all, so 30, 20, 20, 10 place 1, 2, 2, 4.
    ''' </summary>
    Function rankplaces(ByVal totals As IList(Of Double)) As Integer()
        Dim places(totals.Count - 1) As Integer
        For i = 0 To totals.Count - 1
            places(i) = If(i > 0 AndAlso totals(i) = totals(i - 1), places(i - 1), i + 1)
        Next
        Return places
    End Function

    ''' <summary>The riders of a grade in TblPerson by number, with their team's name and division.</summary>
    Function seasonriders(ByVal typeofmeet As String) As Dictionary(Of String, meetrider)
        Dim registered(10) As meetrider
        sqlcallsadmin.getallriders(registered, typeofmeet)
        Dim teams(10) As team
        sqlcallsadmin.getallteams(teams)
        Dim riders As New Dictionary(Of String, meetrider)
        For Each rider In registered.Where(Function(one) one.ridernumber <> "")
            For Each team In teams.Where(Function(one) one.teamcode = rider.teamcode)
                rider.teamname = team.teamname
                rider.teamdivision = team.teamdivision
            Next
            riders(rider.ridernumber) = rider
        Next
        Return riders
    End Function

    ''' <summary>
    ''' The current meet's results by class and division: each rider's points from the judges'
    ''' cards, largest first, with places.
    ''' </summary>
    Sub writeindividualresults(ByVal folder As String, ByVal classes As Array, ByVal typeofmeet As String)
        Dim scores = meetscores(currentmeet.MeetNumber)
        Dim riders = seasonriders(typeofmeet)
        Dim rows As New List(Of String())
        For Each oneclass In classes.Cast(Of Object).Where(Function(one) one.classname <> "")
            For d = 1 To 4
                Dim ranked = cardpoints(scores, CInt(oneclass.classnumber), d).OrderByDescending(Function(entry) entry.Value).ToList()
                Dim places = rankplaces(ranked.Select(Function(entry) entry.Value).ToList())
                For r = 0 To ranked.Count - 1
                    Dim rider As meetrider = If(riders.ContainsKey(ranked(r).Key), riders(ranked(r).Key), Nothing)
                    rows.Add({CStr(oneclass.classnumber), oneclass.classname, "ABCD"(d - 1), CStr(places(r)), ranked(r).Key,
                              rider.firstname & " " & rider.lastname, rider.teamname, CStr(ranked(r).Value)})
                Next
            Next
        Next
        writepage(folder & "/IndividualResults.htm", {meetheading(typeofmeet), "Individual Results"},
                  {"Class", "Class Name", "Division", "Place", "Rider #", "Rider", "Team", "Points"}, rows)
    End Sub

    ''' <summary>
    ''' Season results by class: each rider of the grade with the points of every meet of that
    ''' grade added up (getindividualpoints), ranked largest first (BubbleSortendofseason).
    ''' </summary>
    Sub writeendofseason(ByVal folder As String, ByVal classes As Array, ByVal typeofmeet As String)
        Dim riders = seasonriders(typeofmeet).Values.ToList()
        Dim season(classes.Length - 1) As individclass
        For x = 0 To UBound(season)
            season(x).ridernumber = New String(Math.Max(riders.Count - 1, 0)) {}
            season(x).ridertotal = New String(Math.Max(riders.Count - 1, 0)) {}
        Next
        For r = 0 To riders.Count - 1
            Dim scores(9, 25, 4) As scoring
            For m = 0 To 9
                For c = 0 To 25
                    For d = 0 To 4
                        ReDim scores(m, c, d).RiderNumber(maxaccumdentries)
                        ReDim scores(m, c, d).entryplace(maxaccumdentries)
                        ReDim scores(m, c, d).entrytied(maxaccumdentries)
                        ReDim scores(m, c, d).entrypoints(maxaccumdentries)
                    Next
                Next
            Next
            Dim hasrows As Boolean
            schedulesqlcalls.getindividualpoints(scores, riders(r).ridernumber, hasrows)
            For x = 0 To UBound(season)
                Dim classnumber = Val(classes.GetValue(x).classnumber)
                Dim total As Double = 0
                For m = 0 To 9
                    If Not (scores(m, classnumber, 0).MeetNumber & "").StartsWith(typeofmeet) Then Continue For
                    For d = 1 To 4
                        For k = 0 To maxaccumdentries
                            If scores(m, classnumber, d).RiderNumber(k) = riders(r).ridernumber Then total += Val(scores(m, classnumber, d).entrypoints(k))
                        Next
                    Next
                Next
                season(x).ridernumber(r) = riders(r).ridernumber
                season(x).ridertotal(r) = If(total > 0, CStr(total), "")
            Next
        Next
        utilities.BubbleSortendofseason(season)
        Dim rows As New List(Of String())
        For x = 0 To UBound(season)
            Dim oneclass = classes.GetValue(x)
            If oneclass.classname = "" Then Continue For
            Dim totals = season(x).ridertotal.TakeWhile(Function(total) total <> "").Select(Function(total) Val(total)).ToList()
            Dim places = rankplaces(totals)
            For r = 0 To totals.Count - 1
                Dim rider = riders.First(Function(one) one.ridernumber = season(x).ridernumber(r))
                rows.Add({CStr(oneclass.classnumber), oneclass.classname, CStr(places(r)), rider.ridernumber, rider.firstname & " " & rider.lastname, rider.teamname, CStr(totals(r))})
            Next
        Next
        writepage(folder & "/EndofSeasonrpts.htm", {"District " & currentmeet.DistrictNumber & "  " & typeofmeet & " End of Season Results"},
                  {"Class", "Class Name", "Place", "Rider #", "Rider", "Team", "Total Points"}, rows)
    End Sub

    ''' <summary>
    ''' The event team standings page, written into the open writer and closed: each team of the
    ''' meet with its riders' points added up, largest first within each division.
    ''' </summary>
    Public Sub createSrteamstandings(sw As System.IO.StreamWriter, allclasses() As individualmeet, bestteamstanding(,,) As scoring, division As String)
        Dim points = riderpoints(bestteamstanding)
        Dim teams = allclasses.Where(Function(rider) rider.teamcode <> "").GroupBy(Function(rider) rider.teamcode).ToList()
        Dim rows As New List(Of String())
        For Each onedivision In {"A", "B", "C", "D"}.Where(Function(one) division = "" Or one = division)
            Dim ranked = teams.Where(Function(team) team.First().teamdivision = onedivision) _
                              .Select(Function(team) New With {.name = team.First().teamname, .total = team.Select(Function(rider) rider.ridernumber).Distinct() _
                                      .Sum(Function(number) If(points.ContainsKey(number), points(number).Sum(), 0))}) _
                              .OrderByDescending(Function(team) team.total).ToList()
            Dim places = rankplaces(ranked.Select(Function(team) team.total).ToList())
            For t = 0 To ranked.Count - 1
                rows.Add({onedivision, CStr(places(t)), ranked(t).name, CStr(ranked(t).total)})
            Next
        Next
        writetable(sw, {meetheading(currentmeet.TypeofMeet), "Event Team Standings"}, {"Division", "Place", "Team", "Points"}, rows)
        sw.Close()
    End Sub

    ''' <summary>
    ''' Fills each rider of MeetRiders (the same index in indtigstanding) with its points in the
    ''' meet slot meet, class by class, from the judges' cards.
    ''' </summary>
    Public Sub getscoringforindividuals(bestteamstanding(,,) As scoring, ByRef indtigstanding() As individteam, meet As Integer)
        Dim points = riderpoints(bestteamstanding)
        For i = 0 To Math.Min(UBound(indtigstanding), UBound(MeetRiders))
            If MeetRiders(i).ridernumber = "" Then Continue For
            Dim names() As String = Split(MeetRiders(i).lastname & ",", ",")
            indtigstanding(i).ridernumber = MeetRiders(i).ridernumber
            indtigstanding(i).riderlastname = names(0)
            indtigstanding(i).riderfirstname = names(1)
            indtigstanding(i).teamcode = MeetRiders(i).teamcode
            indtigstanding(i).teamname = MeetRiders(i).teamname
            indtigstanding(i).teamdivision = MeetRiders(i).teamdivision
            If points.ContainsKey(MeetRiders(i).ridernumber) Then
                For c = 1 To 20
                    indtigstanding(i).meets(meet).points(c) = points(MeetRiders(i).ridernumber)(c)
                    If points(MeetRiders(i).ridernumber)(c) > 0 Then indtigstanding(i).meets(meet).classes(c) = CStr(c)
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' One result per team of allteams, in order: its riders' points in meet slot meet, and the
    ''' total of all its meet slots.
    ''' </summary>
    Public Sub getscoringforteams(indtigstanding() As individteam, meet As Integer, ByRef teamresults() As teamscore, allteams() As team)
        Dim slot As Integer = 0
        For Each team In allteams.Where(Function(one) one.teamcode <> "")
            If slot > UBound(teamresults) Then ReDim Preserve teamresults(slot + 10)
            If teamresults(slot).meet Is Nothing Then ReDim teamresults(slot).meet(8)
            teamresults(slot).teamcode = team.teamcode
            teamresults(slot).teamname = team.teamname
            teamresults(slot).teamdivision = team.teamdivision
            teamresults(slot).meet(meet) = indtigstanding.Where(Function(rider) rider.teamcode = team.teamcode AndAlso rider.meets IsNot Nothing) _
                                                          .Sum(Function(rider) rider.meets(meet).points.Sum())
            teamresults(slot).meettotals = teamresults(slot).meet.Sum()
            slot += 1
        Next
    End Sub
End Module
