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

    ''' <summary>Fills scores with a meet's judge cards as getmeetpoints loads them, every cell with its entry arrays.</summary>
    Sub meetscores(ByVal meetnumber As String, ByRef scores(,,) As scoring)
        ReDim scores(20, 3, 4)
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
    End Sub

    ''' <summary>
    ''' Fills numbers and totals with the riders of one class and division and their points there:
    ''' the points on the judges' cards (judge 1 up) that name the rider, added up. Card 0 only
    ''' marks the class as scored, as the placing reports read it. count is how many are filled.
    ''' </summary>
    Sub cardpoints(ByVal scores(,,) As scoring, ByVal classnumber As Integer, ByVal division As Integer, ByRef numbers() As String, ByRef totals() As Double, ByRef count As Integer)
        Dim n As Integer
        ReDim numbers(maxaccumdentries)
        ReDim totals(maxaccumdentries)
        count = 0
        For j = 1 To UBound(scores, 2)
            If scores(classnumber, j, division).RiderNumber Is Nothing Then
                Continue For
            End If
            For k = 0 To UBound(scores(classnumber, j, division).RiderNumber)
                If scores(classnumber, j, division).RiderNumber(k) <> "" Then
                    ' A rider on several judges' cards has one entry, with the points added up.
                    n = 0
                    Do While n < count AndAlso numbers(n) <> scores(classnumber, j, division).RiderNumber(k)
                        n = n + 1
                    Loop
                    If n = count Then
                        If count > UBound(numbers) Then
                            ReDim Preserve numbers(count + 10)
                            ReDim Preserve totals(count + 10)
                        End If
                        numbers(count) = scores(classnumber, j, division).RiderNumber(k)
                        count = count + 1
                    End If
                    totals(n) = totals(n) + Val(scores(classnumber, j, division).entrypoints(k))
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Fills points(c) with one rider's points in class c of a meet (1 to 20), all divisions
    ''' together, from the judges' cards as cardpoints reads them.
    ''' </summary>
    Sub riderclasspoints(ByVal scores(,,) As scoring, ByVal ridernumber As String, ByRef points() As Double)
        ReDim points(20)
        For c = 1 To UBound(scores, 1)
            For d = 0 To UBound(scores, 3)
                For j = 1 To UBound(scores, 2)
                    If scores(c, j, d).RiderNumber Is Nothing Then
                        Continue For
                    End If
                    For k = 0 To UBound(scores(c, j, d).RiderNumber)
                        If scores(c, j, d).RiderNumber(k) <> "" And scores(c, j, d).RiderNumber(k) = ridernumber Then
                            points(c) = points(c) + Val(scores(c, j, d).entrypoints(k))
                        End If
                    Next
                Next
            Next
        Next
    End Sub

    ''' <summary>Fills riders with the riders of a grade in TblPerson, each with its team's name and division.</summary>
    Sub seasonriders(ByVal typeofmeet As String, ByRef riders() As meetrider)
        Dim teams(10) As team
        sqlcallsadmin.getallriders(riders, typeofmeet)
        sqlcallsadmin.getallteams(teams)
        For r = 0 To UBound(riders)
            For t = 0 To UBound(teams)
                If riders(r).ridernumber <> "" And teams(t).teamcode = riders(r).teamcode Then
                    riders(r).teamname = teams(t).teamname
                    riders(r).teamdivision = teams(t).teamdivision
                End If
            Next
        Next
    End Sub

    ''' <summary>Fills rider with the rider of that number in riders, or an empty rider when none has it.</summary>
    Sub findrider(ByVal riders() As meetrider, ByVal ridernumber As String, ByRef rider As meetrider)
        rider = New meetrider
        For r = 0 To UBound(riders)
            If riders(r).ridernumber <> "" And riders(r).ridernumber = ridernumber Then
                rider = riders(r)
            End If
        Next
    End Sub

    ''' <summary>
    ''' The current meet's results by class and division: each rider's points from the judges'
    ''' cards, largest first. The place is the position after the sort, as on the top team
    ''' standings.
    ''' </summary>
    Sub writeindividualresults(ByVal folder As String, ByVal classes As Array, ByVal typeofmeet As String)
        Dim sdivision() As String = {"A", "B", "C", "D"}
        Dim scores(,,) As scoring = Nothing
        Dim riders(10) As meetrider
        Dim rider As New meetrider
        Dim numbers(0) As String
        Dim totals(0) As Double
        Dim count As Integer
        Dim oneclass As Object
        Dim myRC As New myReverserClass
        meetscores(currentmeet.MeetNumber, scores)
        seasonriders(typeofmeet, riders)
        System.IO.Directory.CreateDirectory(folder)
        Dim sw As New System.IO.StreamWriter(folder + "/IndividualResults.htm")
        startpage(sw, {meetheading(typeofmeet), "Individual Results"}, {"Class", "Class Name", "Division", "Place", "Rider #", "Rider", "Team", "Points"})
        For x = 0 To classes.Length - 1
            oneclass = classes.GetValue(x)
            If oneclass.classname = "" Then
                Continue For
            End If
            For d = 1 To 4
                cardpoints(scores, CInt(oneclass.classnumber), d, numbers, totals, count)
                Array.Sort(totals, numbers, 0, count, myRC)
                For n = 0 To count - 1
                    findrider(riders, numbers(n), rider)
                    sw.WriteLine("<tr>" + cell(oneclass.classnumber) + cell(oneclass.classname) + cell(sdivision(d - 1)) + cell(n + 1) + _
                                 cell(numbers(n)) + cell(rider.firstname + " " + rider.lastname) + cell(rider.teamname) + cell(totals(n)) + "</tr>")
                Next
            Next
        Next
        endpage(sw)
    End Sub

    ''' <summary>
    ''' Season results by class: each rider of the grade with the points of every meet of that
    ''' grade added up (getindividualpoints), largest first (BubbleSortendofseason). The place is
    ''' the position after the sort.
    ''' </summary>
    Sub writeendofseason(ByVal folder As String, ByVal classes As Array, ByVal typeofmeet As String)
        Dim riders(10) As meetrider
        Dim rider As New meetrider
        Dim total As Double
        Dim hasrows As Boolean
        Dim classnumber As Integer
        Dim oneclass As Object
        seasonriders(typeofmeet, riders)
        Dim season(classes.Length - 1) As individclass
        For x = 0 To UBound(season)
            ReDim season(x).ridernumber(UBound(riders))
            ReDim season(x).ridertotal(UBound(riders))
        Next
        For r = 0 To UBound(riders)
            If riders(r).ridernumber = "" Then
                Continue For
            End If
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
            schedulesqlcalls.getindividualpoints(scores, riders(r).ridernumber, hasrows)
            For x = 0 To UBound(season)
                classnumber = Val(classes.GetValue(x).classnumber)
                total = 0
                For m = 0 To 9
                    ' Only the meets of this grade count; a meet's number is kept on division 0.
                    If InStr(scores(m, classnumber, 0).MeetNumber, typeofmeet) <> 1 Then
                        Continue For
                    End If
                    For d = 1 To 4
                        For k = 0 To maxaccumdentries
                            If scores(m, classnumber, d).RiderNumber(k) = riders(r).ridernumber Then
                                total = total + Val(scores(m, classnumber, d).entrypoints(k))
                            End If
                        Next
                    Next
                Next
                season(x).ridernumber(r) = riders(r).ridernumber
                If total > 0 Then
                    season(x).ridertotal(r) = total
                Else
                    season(x).ridertotal(r) = ""
                End If
            Next
        Next
        utilities.BubbleSortendofseason(season)
        System.IO.Directory.CreateDirectory(folder)
        Dim sw As New System.IO.StreamWriter(folder + "/EndofSeasonrpts.htm")
        startpage(sw, {"District " + currentmeet.DistrictNumber + "  " + typeofmeet + " End of Season Results"},
                  {"Class", "Class Name", "Place", "Rider #", "Rider", "Team", "Total Points"})
        For x = 0 To UBound(season)
            oneclass = classes.GetValue(x)
            If oneclass.classname = "" Then
                Continue For
            End If
            ' The sort leaves the riders with points first, so the first blank total ends the list.
            For r = 0 To UBound(season(x).ridertotal)
                If season(x).ridertotal(r) = "" Then
                    Exit For
                End If
                findrider(riders, season(x).ridernumber(r), rider)
                sw.WriteLine("<tr>" + cell(oneclass.classnumber) + cell(oneclass.classname) + cell(r + 1) + cell(rider.ridernumber) + _
                             cell(rider.firstname + " " + rider.lastname) + cell(rider.teamname) + cell(season(x).ridertotal(r)) + "</tr>")
            Next
        Next
        endpage(sw)
    End Sub

    ''' <summary>
    ''' The event team standings page, written into the open writer and closed: each team of the
    ''' meet with its riders' points added up, largest first within each division (only that
    ''' division when one is given). The place is the position after the sort.
    ''' </summary>
    Public Sub createSrteamstandings(sw As System.IO.StreamWriter, allclasses() As individualmeet, bestteamstanding(,,) As scoring, division As String)
        Dim sdivision() As String = {"A", "B", "C", "D"}
        Dim total() As Double
        Dim teamindex() As Integer
        Dim count As Integer
        Dim firstentry As Boolean
        Dim myRC As New myReverserClass
        startpage(sw, {meetheading(currentmeet.TypeofMeet), "Event Team Standings"}, {"Division", "Place", "Team", "Points"})
        For di = 0 To UBound(sdivision)
            If division <> "" And sdivision(di) <> division Then
                Continue For
            End If
            ReDim total(UBound(allclasses))
            ReDim teamindex(UBound(allclasses))
            count = 0
            ' A team stands in allclasses at its first entry, whose division is the team's.
            For i = 0 To UBound(allclasses)
                If allclasses(i).teamcode = "" Or allclasses(i).teamdivision <> sdivision(di) Then
                    Continue For
                End If
                firstentry = True
                For j = 0 To i - 1
                    If allclasses(j).teamcode = allclasses(i).teamcode Then
                        firstentry = False
                    End If
                Next
                If firstentry Then
                    total(count) = teampoints(allclasses, i, bestteamstanding)
                    teamindex(count) = i
                    count = count + 1
                End If
            Next
            Array.Sort(total, teamindex, 0, count, myRC)
            For n = 0 To count - 1
                sw.WriteLine("<tr>" + cell(sdivision(di)) + cell(n + 1) + cell(allclasses(teamindex(n)).teamname) + cell(total(n)) + "</tr>")
            Next
        Next
        endpage(sw)
    End Sub

    ''' <summary>
    ''' The points of the team whose first entry in allclasses is first: its riders' points in the
    ''' meet, each rider counted once however often it is listed.
    ''' </summary>
    Function teampoints(ByVal allclasses() As individualmeet, ByVal first As Integer, ByVal bestteamstanding(,,) As scoring) As Double
        Dim points(20) As Double
        Dim counted As Boolean
        Dim total As Double = 0
        For k = first To UBound(allclasses)
            If allclasses(k).teamcode <> allclasses(first).teamcode Or allclasses(k).ridernumber = "" Then
                Continue For
            End If
            counted = False
            For j = first To k - 1
                If allclasses(j).teamcode = allclasses(first).teamcode And allclasses(j).ridernumber = allclasses(k).ridernumber Then
                    counted = True
                End If
            Next
            If Not counted Then
                riderclasspoints(bestteamstanding, allclasses(k).ridernumber, points)
                For c = 0 To UBound(points)
                    total = total + points(c)
                Next
            End If
        Next
        Return total
    End Function

    ''' <summary>
    ''' Fills each rider of MeetRiders (the same index in indtigstanding) with its points in the
    ''' meet slot meet, class by class, from the judges' cards.
    ''' </summary>
    Public Sub getscoringforindividuals(bestteamstanding(,,) As scoring, ByRef indtigstanding() As individteam, meet As Integer)
        Dim points(20) As Double
        Dim names() As String
        For i = 0 To Math.Min(UBound(indtigstanding), UBound(MeetRiders))
            If MeetRiders(i).ridernumber = "" Then
                Continue For
            End If
            names = Split(MeetRiders(i).lastname & ",", ",")
            indtigstanding(i).ridernumber = MeetRiders(i).ridernumber
            indtigstanding(i).riderlastname = names(0)
            indtigstanding(i).riderfirstname = names(1)
            indtigstanding(i).teamcode = MeetRiders(i).teamcode
            indtigstanding(i).teamname = MeetRiders(i).teamname
            indtigstanding(i).teamdivision = MeetRiders(i).teamdivision
            riderclasspoints(bestteamstanding, MeetRiders(i).ridernumber, points)
            For c = 1 To 20
                indtigstanding(i).meets(meet).points(c) = points(c)
                If points(c) > 0 Then
                    indtigstanding(i).meets(meet).classes(c) = c
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' One result per team of allteams, in order: its riders' points in meet slot meet, and the
    ''' total of all its meet slots.
    ''' </summary>
    Public Sub getscoringforteams(indtigstanding() As individteam, meet As Integer, ByRef teamresults() As teamscore, allteams() As team)
        Dim slot As Integer = 0
        For t = 0 To UBound(allteams)
            If allteams(t).teamcode = "" Then
                Continue For
            End If
            If slot > UBound(teamresults) Then
                ReDim Preserve teamresults(slot + 10)
            End If
            If teamresults(slot).meet Is Nothing Then
                ReDim teamresults(slot).meet(8)
            End If
            teamresults(slot).teamcode = allteams(t).teamcode
            teamresults(slot).teamname = allteams(t).teamname
            teamresults(slot).teamdivision = allteams(t).teamdivision
            teamresults(slot).meet(meet) = 0
            For i = 0 To UBound(indtigstanding)
                If indtigstanding(i).teamcode = allteams(t).teamcode And indtigstanding(i).meets IsNot Nothing Then
                    For c = 0 To UBound(indtigstanding(i).meets(meet).points)
                        teamresults(slot).meet(meet) = teamresults(slot).meet(meet) + indtigstanding(i).meets(meet).points(c)
                    Next
                End If
            Next
            teamresults(slot).meettotals = 0
            For m = 0 To UBound(teamresults(slot).meet)
                teamresults(slot).meettotals = teamresults(slot).meettotals + teamresults(slot).meet(m)
            Next
            slot = slot + 1
        Next
    End Sub
End Module
