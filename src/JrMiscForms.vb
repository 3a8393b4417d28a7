''' <summary>
''' The junior report pages that Reports calls, and the pieces of page writing that the senior
''' pages in srMiscForms share. Pages go under forms, relative to the current directory, like the
''' pages of commonreport, and are written line by line in the markup of its standings pages.
''' </summary>
Module JrMiscForms
    ''' <summary>
    ''' Writes the start of a page into an open writer, as the top team standings and team list
    ''' pages of commonreport start: the heading lines and a rule, then the table the rows go in,
    ''' with the column titles.
    ''' </summary>
    Sub startpage(ByVal sw As System.IO.StreamWriter, ByVal headings() As String, ByVal columns() As String)
        sw.WriteLine(" <!DOCTYPE html PUBLIC>")
        sw.WriteLine("<html>")
        sw.WriteLine("<body>")
        sw.WriteLine("<table border=" + """0""" + " width=100% >")
        For x = 0 To UBound(headings)
            sw.WriteLine("<tr><td height=23>" + "</td><td colspan=5 nowrap valign=TOP>" + "<font face=" + """Arial""" + " size=3>")
            sw.WriteLine("<b>" + headings(x) + "</b></font></td></tr>")
        Next
        sw.WriteLine("<tr><td colspan=5 valign=TOP><hr></td></tr>")
        sw.WriteLine("</table>")
        sw.WriteLine("<table border=" + """0""" + " width=100% >")
        sw.WriteLine("<tr>")
        For x = 0 To UBound(columns)
            sw.WriteLine("<th nowrap align=left valign=TOP>" + "<font face=" + """Arial""" + " size=2>" + "<b>" + columns(x) + "</b></font></th>")
        Next
        sw.WriteLine("</tr>")
    End Sub

    ''' <summary>One cell of a row, in the font of the standings pages' rows.</summary>
    Function cell(ByVal celltext As String) As String
        Return "<td colspan=1 nowrap valign=TOP>" + "<font face=" + """Arial""" + " size=2>" + "<b>" + celltext + "</b></font></td>"
    End Function

    ''' <summary>Writes the end of a page and closes the writer.</summary>
    Sub endpage(ByVal sw As System.IO.StreamWriter)
        sw.WriteLine("<tr><td colspan=8 valign=TOP><hr></td></tr>")
        sw.WriteLine("</TABLE>")
        sw.WriteLine(" </body>")
        sw.WriteLine(" </html>")
        sw.Close()
    End Sub

    ''' <summary>The line that names the district, the meet and its date on every meet page.</summary>
    Function meetheading(ByVal typeofmeet As String) As String
        Return "District " & currentmeet.DistrictNumber & "  " & typeofmeet & " Meet " & currentmeet.MeetNumber & "  " & currentmeet.MeetDate
    End Function

    ''' <summary>Whether a rider of riders is on the team with that code.</summary>
    Function teamhasriders(ByVal riders() As meetrider, ByVal teamcode As String) As Boolean
        For r = 0 To UBound(riders)
            If teamcode <> "" And riders(r).ridernumber <> "" And riders(r).teamcode = teamcode Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' One class sheet: the riders of a class in one ring, in the order given. The blank entries
    ''' the list carries are left out.
    ''' </summary>
    Sub writeclassform(ByVal folder As String, ByVal classname As String, ByVal classnumber As String, ByVal typeofmeet As String, ByVal orderedlist() As eventorder, ByVal ring As String)
        Dim order As Integer = 0
        System.IO.Directory.CreateDirectory(folder)
        Dim sw As New System.IO.StreamWriter(folder + "/class" + classnumber + "-ring" + ring + ".htm")
        startpage(sw, {meetheading(typeofmeet), "Class " + classnumber + "  " + classname, "Ring " + ring}, {"Order", "Rider #", "Team", "Division", "Partner"})
        For x = 0 To UBound(orderedlist)
            If orderedlist(x).ridernumber <> "" Then
                order = order + 1
                sw.WriteLine("<tr>" + cell(order) + cell(orderedlist(x).ridernumber) + cell(orderedlist(x).teamname) + _
                             cell(orderedlist(x).teamdivision) + cell(orderedlist(x).partner) + "</tr>")
            End If
        Next
        endpage(sw)
    End Sub

    ''' <summary>
    ''' One judge sheet per class and division with riders entered: the judge team assigned to it
    ''' in JudgeAssignment, and the riders of that division in rider number order, with room for
    ''' the place and points. classes is jclasses or sclasses; class x is classes(x - 1), as in
    ''' Reports.createclassSheets.
    ''' </summary>
    Sub writejudgeforms(ByVal folder As String, ByVal classes As Array, ByVal typeofmeet As String)
        Dim sdivision() As String = {"A", "B", "C", "D"}
        Dim numbers() As Double
        Dim entries() As eventorder
        Dim count As Integer
        Dim judgeteam As String
        Dim oneclass As Object
        System.IO.Directory.CreateDirectory(folder)
        For x = 1 To classes.Length
            oneclass = classes.GetValue(x - 1)
            If oneclass.classname = "" Then
                Continue For
            End If
            For di = 0 To UBound(sdivision)
                ReDim numbers(UBound(riderorder))
                ReDim entries(UBound(riderorder))
                count = 0
                For r = 0 To UBound(riderorder)
                    If riderorder(r).eventclass = x And riderorder(r).teamdivision = sdivision(di) And riderorder(r).ridernumber <> "" Then
                        numbers(count) = Val(riderorder(r).ridernumber)
                        entries(count) = riderorder(r)
                        count = count + 1
                    End If
                Next
                If count = 0 Then
                    Continue For
                End If
                Array.Sort(numbers, entries, 0, count)
                judgeteam = ""
                sqlcallsadmin.getjudgeassignments(sdivision(di), CInt(oneclass.classnumber), judgeteam)
                Dim sw As New System.IO.StreamWriter(folder + "/judge" + CStr(oneclass.classnumber) + "-" + sdivision(di) + ".htm")
                startpage(sw, {meetheading(typeofmeet), "Judge Sheet  Class " + CStr(oneclass.classnumber) + "  " + CStr(oneclass.classname),
                               "Division " + sdivision(di) + "  Judge team " + judgeteam}, {"Rider #", "Team", "Ring", "Place", "Points"})
                For r = 0 To count - 1
                    sw.WriteLine("<tr>" + cell(entries(r).ridernumber) + cell(entries(r).teamname) + cell(entries(r).ring) + cell("") + cell("") + "</tr>")
                Next
                endpage(sw)
            Next
        Next
    End Sub

    ''' <summary>
    ''' One slot form per team with riders in the meet: its available riders with the classes each
    ''' is entered in, then the slots the team has used and has left in each class (the class's
    ''' entries per team less those used). Also writes forms/CreateDate.txt, whose first line is
    ''' when the forms were made.
    ''' </summary>
    Sub writeslotforms(ByVal folder As String, ByVal classes As Array, ByVal typeofmeet As String)
        Dim used() As Integer
        ' The column titles: rider number, name, then the number of each named class.
        Dim columns(1) As String
        columns(0) = "Rider #"
        columns(1) = "Name"
        For i = 0 To classes.Length - 1
            If classes.GetValue(i).classname <> "" Then
                ReDim Preserve columns(UBound(columns) + 1)
                columns(UBound(columns)) = classes.GetValue(i).classnumber
            End If
        Next
        System.IO.Directory.CreateDirectory(folder)
        For t = 0 To UBound(MeetTeams)
            If Not teamhasriders(MeetRiders, MeetTeams(t).teamcode) Then
                Continue For
            End If
            Dim sw As New System.IO.StreamWriter(folder + "/slots" + MeetTeams(t).teamcode + ".htm")
            startpage(sw, {meetheading(typeofmeet), "Slot Form  " + MeetTeams(t).teamname + "  Division " + MeetTeams(t).teamdivision}, columns)
            ReDim used(classes.Length - 1)
            For r = 0 To UBound(MeetRiders)
                If MeetRiders(r).teamcode = MeetTeams(t).teamcode And MeetRiders(r).lastname <> "" And MeetRiders(r).notavailable <> "X" Then
                    sw.WriteLine("<tr>" + cell(MeetRiders(r).ridernumber) + cell(MeetRiders(r).lastname))
                    For i = 0 To classes.Length - 1
                        If classes.GetValue(i).classname <> "" Then
                            sw.WriteLine(cell(MeetRiders(r).classes(i + 1)))
                            If MeetRiders(r).classes(i + 1) = "X" Then
                                used(i) = used(i) + 1
                            End If
                        End If
                    Next
                    sw.WriteLine("</tr>")
                End If
            Next
            sw.WriteLine("<tr>" + cell("") + cell("Slots used"))
            For i = 0 To classes.Length - 1
                If classes.GetValue(i).classname <> "" Then
                    sw.WriteLine(cell(used(i)))
                End If
            Next
            sw.WriteLine("</tr>")
            sw.WriteLine("<tr>" + cell("") + cell("Slots left"))
            For i = 0 To classes.Length - 1
                If classes.GetValue(i).classname <> "" Then
                    sw.WriteLine(cell(classes.GetValue(i).numberentries - used(i)))
                End If
            Next
            sw.WriteLine("</tr>")
            endpage(sw)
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
    ''' Overall team standings for the season: each team of the current meet's type (a team with
    ''' riders of that grade) with its riders' points in every scheduled meet of that type, and
    ''' their total, largest total first within each division. The place is the position after the
    ''' sort, as on the top team standings.
    ''' </summary>
    Public Sub createjuniorOverallStandings()
        Dim typeofmeet As String = currentmeet.TypeofMeet
        Dim sdivision() As String = {"A", "B", "C", "D"}
        Dim riders(10) As meetrider
        Dim teams(10) As team
        Dim meets(0) As String
        Dim meetcount As Integer = 0
        Dim scores(,,) As scoring = Nothing
        Dim points(20) As Double
        Dim total() As Double
        Dim teamindex() As Integer
        Dim count As Integer
        Dim myRC As New myReverserClass
        seasonriders(typeofmeet, riders)
        sqlcallsadmin.getallteams(teams)
        ' The scheduled meets of this type, in meet number order.
        For m = 0 To UBound(DistrictTracker.meetschedule)
            If DistrictTracker.meetschedule(m).TypeofMeet = typeofmeet And DistrictTracker.meetschedule(m).MeetNumber <> "" Then
                ReDim Preserve meets(meetcount)
                meets(meetcount) = DistrictTracker.meetschedule(m).MeetNumber
                meetcount = meetcount + 1
            End If
        Next
        Array.Sort(meets, 0, meetcount)
        ' teampoints(t, m) is team t's points in meet m; slot meetcount holds the season total.
        Dim teampoints(UBound(teams), meetcount) As Double
        For m = 0 To meetcount - 1
            meetscores(meets(m), scores)
            For r = 0 To UBound(riders)
                If riders(r).ridernumber = "" Then
                    Continue For
                End If
                riderclasspoints(scores, riders(r).ridernumber, points)
                For t = 0 To UBound(teams)
                    If teams(t).teamcode <> "" And teams(t).teamcode = riders(r).teamcode Then
                        For c = 0 To UBound(points)
                            teampoints(t, m) = teampoints(t, m) + points(c)
                            teampoints(t, meetcount) = teampoints(t, meetcount) + points(c)
                        Next
                    End If
                Next
            Next
        Next
        Dim columns(meetcount + 3) As String
        columns(0) = "Division"
        columns(1) = "Place"
        columns(2) = "Team"
        For m = 0 To meetcount - 1
            columns(m + 3) = meets(m)
        Next
        columns(meetcount + 3) = "Total"
        System.IO.Directory.CreateDirectory("forms/Misc")
        Dim sw As New System.IO.StreamWriter("forms/Misc/TeamOverallStandings.htm")
        startpage(sw, {"District " + currentmeet.DistrictNumber + "  " + typeofmeet + " Overall Team Standings"}, columns)
        For di = 0 To UBound(sdivision)
            ReDim total(UBound(teams))
            ReDim teamindex(UBound(teams))
            count = 0
            For t = 0 To UBound(teams)
                If teams(t).teamdivision = sdivision(di) AndAlso teamhasriders(riders, teams(t).teamcode) Then
                    total(count) = teampoints(t, meetcount)
                    teamindex(count) = t
                    count = count + 1
                End If
            Next
            Array.Sort(total, teamindex, 0, count, myRC)
            For n = 0 To count - 1
                sw.WriteLine("<tr>" + cell(sdivision(di)) + cell(n + 1) + cell(teams(teamindex(n)).teamname))
                For m = 0 To meetcount - 1
                    sw.WriteLine(cell(teampoints(teamindex(n), m)))
                Next
                sw.WriteLine(cell(total(n)) + "</tr>")
            Next
        Next
        endpage(sw)
    End Sub
End Module
