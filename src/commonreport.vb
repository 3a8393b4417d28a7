''' <summary>
''' Builds printable HTML pages for a high school riding competition from data loaded by helper
''' calls, and writes them under forms/Misc, forms/jrrpts or forms/srrpts. Most routines follow one
''' pattern: make sure the folder exists, try to remove the old page, load arrays through helpers
''' such as getallriders, getteamcodes or schedulesqlcalls.getmeetpoints, open a StreamWriter, write
''' a fixed head and layout table, write rows from the arrays, then close the writer. The scoring
''' routines must size every entry array of their scoring grid, with maxaccumdentries or a local 45,
''' before getmeetpoints fills it. Team filters match a displaytype or the current meet type against
''' team names as a substring, and output is grouped by the division letters A to D or the division
''' numbers 1 to 4. createteamstandings differs from the rest: it passes its open writer to
''' srMiscForms.createSrteamstandings, which writes the page.
''' </summary>
Module commonreport
    ''' <summary>
    ''' Upper bound for the per-entry arrays (RiderNumber, entryplace, entrypoints and the rest) of
    ''' each scoring cell, so each array holds 46 entries, indexes 0 to 45. The top-team and class
    ''' report routines size with it before calling getmeetpoints. createteamstandings uses its own
    ''' local 45, so changing this value alone does not change that routine.
    ''' </summary>
    Public maxaccumdentries As Integer = 45
    ''' <summary>
    ''' One row of the teams-available report. createallteamsavailable copies a team's code,
    ''' division and name into it and then tallies that team's riders in ridercount.
    ''' </summary>
    Structure teamcounts
        Public teamcode As String
        Public division As String
        Public teamname As String
        ''' <summary>
        ''' Starts at 0 when the team is copied in and goes up by one for each loaded rider that has
        ''' a non-blank last name and the same team code.
        ''' </summary>
        Public ridercount As Integer
    End Structure
    ''' <summary>
    ''' Writes RidersNumberAvailable.htm, with one row per rider record whose number and grade pair
    ''' appears in the list from getallridernumbers. Each row shows name, number, team name and
    ''' grade. Rows follow the order of that list, not the order of ridernames. displaytype "All"
    ''' keeps every matching row, and any other value keeps only rows whose team name contains it.
    ''' The same displaytype is also handed to getallriders.
    ''' </summary>
    Public Sub createallridersnumbers(displaytype As String)
        ' Row 0 of the first dimension holds team codes and row 1 the matching names, as the
        ' lookup below reads them; the second dimension is the entry index. The loops use UBound,
        ' so they follow whatever size the array has after getteamcodes.
        Dim teamcodes(2, 10) As String
        ' Row 0 holds rider numbers and row 1 grades. Column n of both rows is one number and
        ' grade pair, which is matched against ridernames below.
        Dim riderlist(1, 10) As String
        Dim ridernames(10) As meetrider
        Dim sfilename As String = ""
        Dim teamcount As Integer
        Dim actualteamcount As Integer
        ' CreateDirectory returns quietly when the folder already exists. The path is relative, so
        ' the pages land under the process's current working directory.
        System.IO.Directory.CreateDirectory("forms/Misc")
        sfilename = "forms/Misc/RidersNumberAvailable.htm"
        ' The delete sits in an empty Try, so any error from it is ignored and the report still
        ' runs. A missing file is not an error for File.Delete, and the StreamWriter opened below
        ' replaces an existing file in any case.
        Try
            System.IO.File.Delete(sfilename)
        Catch
        End Try
        ' All three lists are loaded before the file is opened, and the matching loops depend on
        ' each of them: teamcodes supplies names, ridernames the rider records and riderlist the
        ' order of the rows.
        getteamcodes(teamcodes)
        getallriders(ridernames, displaytype)
        getallridernumbers(riderlist)
        Dim sw As New System.IO.StreamWriter(sfilename)
        ' The head declares ISO-8859-1 and defines the start class and the style rules. The other
        ' list routines below write the same head block, so a style change has to be repeated in
        ' each of them.
        sw.WriteLine("   <!DOCTYPE html >" + vbCrLf + "<html><head><meta http-equiv=" + """Content-Type"" content=" + """text/html; charset=ISO-8859-1""> " + vbCrLf)
        sw.WriteLine("<style type=" + """text/css"" >")
        sw.WriteLine(".start{" + vbCrLf + "margin-left: 1px;" + vbCrLf + "margin-right: 1px; " + vbCrLf + "text-align:left;" + vbCrLf + "table-layout: fixed;}")
        sw.WriteLine("table.start th{" + vbCrLf + "border-width: 1px;" + vbCrLf + "margin: 0px;" + vbCrLf + "background-color: white;}")
        sw.WriteLine("table.start td {" + vbCrLf + "border-width: 1px;" + vbCrLf + "margin: 0px;" + vbCrLf + "background-color: white;}")
        sw.WriteLine(" .style2 {" + vbCrLf + "border-width: 1px;" + vbCrLf + "width: 30px;" + vbCrLf + "height:35px;    }" + vbCrLf)
        sw.WriteLine(" .style6{" + vbCrLf + "width: 134px;" + vbCrLf + "height:45px;}" + vbCrLf)
        sw.WriteLine(" .style9{" + vbCrLf + "border-width: 1px;" + vbCrLf + "width: 45px;" + vbCrLf + "height:35px; }")
        sw.WriteLine("</style>" + vbCrLf + "</head>" + vbCrLf + "<body>")
        sw.WriteLine("<table  width=" + """100%""" + "  class=" + """start"">")
        ' Twelve empty header cells fix the column widths. The colspan values in later rows count
        ' against these columns, so adding or removing a width here shifts every cell below.
        sw.WriteLine("<tr><th width=" + """20%"">" + "</th><th width=" + """2%"">" + "</th><th width=" + """8%"">" + "</th><th width=" + """17%"">" + "</th><th width=" + """5%"">" + "</th><th width=" + """5%"">" + "</th>")
        sw.WriteLine("<th width=" + """5%"">" + "</th><th width=" + """5%"">" + "</th><th width=" + """5%"">" + "</th><th width=" + """5%"">" + "</th><th width=" + """5%"">" + "</th><th width=" + """5%"">" + "</th></tr>")
        sw.WriteLine("<td colspan=" + """13""" + "><font face=" + """Arial""" + " size=" + """2.5""" + " ><B><center>MIVATRO " + "</center></B></font></td>")
        sw.WriteLine("</tr><tr></tr>")
        sw.WriteLine("<td colspan=" + """13""" + "><font face=" + """Arial""" + " size=" + """2.5""" + " ><B><center>  High School Equestrian All Riders" + "  Available by Numbers " + "</center></B></font></td>")
        sw.WriteLine("<tr><td height=" + """38""" + "></td></tr>")
        ' The column headings start after three empty columns. The data rows in the loop use the
        ' same colspans (3 blank, then 2, 1, 2, 1), so headings and values line up.
        sw.WriteLine("<tr><td colspan=" + """3""" + "" + " ></td><td colspan=" + """2""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + "Rider Name" + "</B></font></td>")
        sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + "Number" + "</B></font></td>")
        sw.WriteLine("<td colspan=" + """2""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + "Team" + "</B></font></td>")
        sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + "Grade" + "</B></font></td></tr>")


        sw.WriteLine("<tr></tr><tr></tr><tr></tr>")
        Dim teamname As String = ""
        Dim ridername As String
        ' The outer loop runs over the riderlist columns and the inner loop over every rider
        ' record, so the work grows as the product of both sizes. Every matching record of a pair
        ' yields a row, so duplicates in either list yield repeated rows.
        For teamcount = 0 To UBound(riderlist, 2)
            For actualteamcount = 0 To UBound(ridernames, 1)
                ridername = ""
                ' A record matches when its rider number equals the list entry and both grades
                ' agree after Trim, so a grade of "10 " matches "10". The same number under two
                ' different grades counts as two separate pairs.
                If ridernames(actualteamcount).ridernumber = riderlist(0, teamcount) And Trim(ridernames(actualteamcount).grade) = Trim(riderlist(1, teamcount)) Then
                    ' This is a linear search by code, and the first matching code gives the name;
                    ' a code not in the list gives no name.
                    teamname = ""
                    For i As Integer = 0 To UBound(teamcodes, 2)
                        If ridernames(actualteamcount).teamcode = teamcodes(0, i) Then
                            teamname = teamcodes(1, i)
                            Exit For
                        End If
                    Next
                    ' InStr here uses binary comparison, so the filter is case-sensitive.
                    ' displaytype "Senior" keeps a team named "North Senior" but not one named
                    ' "north senior". The team routine below compares without regard to case.
                    If displaytype = "All" Or InStr(teamname, displaytype) > 0 Then
                        ' The name cell comes from this call. ridername was cleared at the top of
                        ' the inner loop, so if the call leaves it untouched the row shows an
                        ' empty name rather than the previous rider's name.
                        getridersname(ridernames(actualteamcount).ridernumber, ridername, ridernames(actualteamcount).grade)
                        sw.WriteLine("<tr><td colspan=" + """3""" + "" + " ></td><td colspan=" + """2""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + ridername + "</B></font></td>")
                        sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + ridernames(actualteamcount).ridernumber + "</B></font></td>")
                        sw.WriteLine("<td colspan=" + """2""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + teamname + "</B></font></td>")
                        sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + ridernames(actualteamcount).grade + "</B></font></td></tr>")
                    End If
                End If

            Next
        Next
        ' Close flushes the buffered text to disk; without it the end of the page can be cut off.
        ' sw was created with New, so the IsNot Nothing test passes whenever this line is reached.
        sw.WriteLine("</table>" + vbCrLf + "</body>" + vbCrLf + "</html>")
        If sw IsNot Nothing Then
            sw.Close()
        End If
    End Sub
    ''' <summary>
    ''' Writes RidersTeamsAvailable.htm. For each division A to D, each team of that division gets a
    ''' heading block (name, division, code) followed by the names, numbers and grades of its
    ''' riders. Teams come in teamcodes order and riders in ridernames order. displaytype "All"
    ''' keeps every team; otherwise the team name must contain displaytype, with case ignored.
    ''' </summary>
    Public Sub createallridersteam(displaytype As String)
        Dim teamcodes(2, 10) As String
        Dim ridernames(10) As meetrider
        ' Fixed division letters, which also set the order of the output sections. A team whose
        ' division is anything else never appears in this report.
        Dim sdivision() As String = {"A", "B", "C", "D"}
        Dim sfilename As String = ""
        Dim actualteamcount As Integer
        Dim teamcount As Integer
        System.IO.Directory.CreateDirectory("forms/Misc")
        sfilename = "forms/Misc/RidersTeamsAvailable.htm"
        Try
            System.IO.File.Delete(sfilename)
        Catch
        End Try
        getteamcodes(teamcodes)
        getallriders(ridernames, displaytype)

        Dim sw As New System.IO.StreamWriter(sfilename)
        sw.WriteLine("   <!DOCTYPE html >" + vbCrLf + "<html><head><meta http-equiv=" + """Content-Type"" content=" + """text/html; charset=ISO-8859-1""> " + vbCrLf)
        sw.WriteLine("<style type=" + """text/css"" >")
        sw.WriteLine(".start{" + vbCrLf + "margin-left: 1px;" + vbCrLf + "margin-right: 1px; " + vbCrLf + "text-align:left;" + vbCrLf + "table-layout: fixed;}")
        sw.WriteLine("table.start th{" + vbCrLf + "border-width: 1px;" + vbCrLf + "margin: 0px;" + vbCrLf + "background-color: white;}")
        sw.WriteLine("table.start td {" + vbCrLf + "border-width: 1px;" + vbCrLf + "margin: 0px;" + vbCrLf + "background-color: white;}")
        sw.WriteLine(" .style2 {" + vbCrLf + "border-width: 1px;" + vbCrLf + "width: 30px;" + vbCrLf + "height:35px;    }" + vbCrLf)
        sw.WriteLine(" .style6{" + vbCrLf + "width: 134px;" + vbCrLf + "height:45px;}" + vbCrLf)
        sw.WriteLine(" .style9{" + vbCrLf + "border-width: 1px;" + vbCrLf + "width: 45px;" + vbCrLf + "height:35px; }")
        sw.WriteLine("</style>" + vbCrLf + "</head>" + vbCrLf + "<body>")
        sw.WriteLine("<table  width=" + """100%""" + "  class=" + """start"">")
        sw.WriteLine("<tr><th width=" + """10%"">" + "</th><th width=" + """2%"">" + "</th><th width=" + """8%"">" + "</th><th width=" + """17%"">" + "</th><th width=" + """5%"">" + "</th><th width=" + """5%"">" + "</th>")
        sw.WriteLine("<th width=" + """5%"">" + "</th><th width=" + """5%"">" + "</th><th width=" + """5%"">" + "</th><th width=" + """5%"">" + "</th><th width=" + """5%"">" + "</th><th width=" + """5%"">" + "</th></tr>")
        sw.WriteLine("<td colspan=" + """13""" + "><font face=" + """Arial""" + " size=" + """2.5""" + " ><B><center>MIVATRO " + "</center></B></font></td>")
        sw.WriteLine("</tr><tr></tr>")
        sw.WriteLine("<td colspan=" + """13""" + "><font face=" + """Arial""" + " size=" + """2.5""" + " ><B><center>  High School Equestrian All Riders " + " Available by Teams" + "</center></B></font></td>")
        sw.WriteLine("<tr><td height=" + """38""" + "></td></tr>")
        Dim actualdivision As String
        Dim actualteam As String
        Dim teamname As String
        Dim ridername As String = ""
        ' Each team code is visited once per division, but getteamdivision gives it a single
        ' division, so each team is written at most once, in its own division's section.
        For di = 0 To UBound(sdivision)
            For teamcount = 0 To UBound(teamcodes, 2)
                teamname = ""
                actualdivision = ""
                actualteam = ""
                ' Blank code slots, such as unused slots at the end of teamcodes, are skipped
                ' before any lookup.
                If teamcodes(0, teamcount) <> "" Then
                    ' actualdivision and actualteam were reset to blank just above. If this lookup
                    ' sets nothing, the blank division matches no letter and the team is skipped.
                    getteamdivision(teamcodes(0, teamcount), actualdivision, actualteam)
                    If actualdivision = sdivision(di) Then
                        getteamname(teamcodes(0, teamcount), teamname)
                        ' CompareMethod.Text makes the match case-insensitive, so "senior" keeps
                        ' "East SENIOR". The filter reads the name returned by getteamname, while
                        ' the heading below prints row 1 of teamcodes.
                        If InStr(1, teamname, displaytype, CompareMethod.Text) > 0 Or displaytype = "All" Then

                            sw.WriteLine("<td colspan=" + """3""" + "" + " ></td><td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + "Team" + "</B></font></td>")
                            sw.WriteLine("<td colspan=" + """4""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + "Div" + "</B></font></td>")
                            sw.WriteLine("<td colspan=" + """2""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + "Team Code" + "</B></font></td></tr>")
                            ' The heading row shows the team name from teamcodes row 1, the
                            ' division letter of the current pass and the team code.
                            sw.WriteLine("<tr><td colspan=" + """3""" + "" + " ></td><td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + teamcodes(1, teamcount) + "</B></font></td>")
                            sw.WriteLine("<td colspan=" + """4""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + sdivision(di) + "</B></font></td>")
                            sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + teamcodes(0, teamcount) + "</B></font></td></tr>")

                            sw.WriteLine("<tr></tr><tr></tr><tr></tr>")

                            sw.WriteLine("<td colspan=" + """4""" + "" + " ></td><td colspan=" + """4""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + "Rider Name" + "</B></font></td>")
                            sw.WriteLine("<td colspan=" + """2""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + "Number" + "</B></font></td>")
                            sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + "Grade" + "</B></font></td></tr>")

                            sw.WriteLine("<tr></tr><tr></tr><tr></tr>")
                            ' All rider records are scanned for each team. A record belongs to the
                            ' team when its team code equals this team's code exactly, with no
                            ' trimming and no case folding.
                            For actualteamcount = 0 To UBound(ridernames, 1)

                                ridername = ""
                                If ridernames(actualteamcount).teamcode = teamcodes(0, teamcount) Then
                                    ' ridername was blanked for this record just above, so a
                                    ' lookup that finds nothing leaves an empty name cell.
                                    getridersname(ridernames(actualteamcount).ridernumber, ridername, ridernames(actualteamcount).grade)
                                    sw.WriteLine("<tr><td colspan=" + """4""" + "" + " ></td><td colspan=" + """4""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + ridername + "</B></font></td>")
                                    sw.WriteLine("<td colspan=" + """2""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + ridernames(actualteamcount).ridernumber + "</B></font></td>")
                                    sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + ridernames(actualteamcount).grade + "</B></font></td></tr>")
                                End If


                            Next
                        End If
                        ' This spacer sits outside the filter test, so teams that displaytype
                        ' filters out still add three empty rows to their division's section.
                        sw.WriteLine("<tr></tr><tr></tr><tr></tr>")
                    End If

                End If
            Next
        Next
        sw.WriteLine("</table>" + vbCrLf + "</body>" + vbCrLf + "</html>")
        If sw IsNot Nothing Then
            sw.Close()
        End If
    End Sub
    ''' <summary>
    ''' Writes AllCoaches.htm with one row per coach record that has a non-blank last name. Each row
    ''' shows name, position, team, phone and email, in the order exportallcoaches returns the
    ''' records. An empty or "All" displaytype keeps every coach; any other value keeps only the
    ''' coaches whose team contains it, compared case-sensitively.
    ''' </summary>
    Public Sub createallcoaches(displaytype As String)
        Dim teamcount As Integer
        ' Starts with 11 slots. The loop below reads up to UBound, so it follows whatever size
        ' exportallcoaches leaves.
        Dim bestteamstanding() As coach = New coach(10) {}
        Dim sfilename As String = ""
        System.IO.Directory.CreateDirectory("forms/Misc")
        sfilename = "forms/Misc/AllCoaches.htm"
        Try
            System.IO.File.Delete(sfilename)
        Catch
        End Try

        ' Loaded before the file is opened, because the export fills the coach records that the
        ' loop below reads.
        exportallcoaches(bestteamstanding)

        Dim sw As New System.IO.StreamWriter(sfilename)
        sw.WriteLine("   <!DOCTYPE html >" + vbCrLf + "<html><head><meta http-equiv=" + """Content-Type"" content=" + """text/html; charset=ISO-8859-1""> " + vbCrLf)
        sw.WriteLine("<style type=" + """text/css"" >")
        sw.WriteLine(".start{" + vbCrLf + "margin-left: 1px;" + vbCrLf + "margin-right: 1px; " + vbCrLf + "text-align:left;" + vbCrLf + "table-layout: fixed;}")
        sw.WriteLine("table.start th{" + vbCrLf + "border-width: 1px;" + vbCrLf + "margin: 0px;" + vbCrLf + "background-color: white;}")
        sw.WriteLine("table.start td {" + vbCrLf + "border-width: 1px;" + vbCrLf + "margin: 0px;" + vbCrLf + "background-color: white;}")
        sw.WriteLine(" .style2 {" + vbCrLf + "border-width: 1px;" + vbCrLf + "width: 30px;" + vbCrLf + "height:35px;    }" + vbCrLf)
        sw.WriteLine(" .style6{" + vbCrLf + "width: 134px;" + vbCrLf + "height:45px;}" + vbCrLf)
        sw.WriteLine(" .style9{" + vbCrLf + "border-width: 1px;" + vbCrLf + "width: 45px;" + vbCrLf + "height:35px; }")
        sw.WriteLine("</style>" + vbCrLf + "</head>" + vbCrLf + "<body>")
        sw.WriteLine("<table  width=" + """100%""" + "  class=" + """start"">")
        sw.WriteLine("<tr><th width=" + """7%"">" + "</th><th width=" + """13%"">" + "</th><th width=" + """12%"">" + "</th><th width=" + """8%"">" + "</th><th width=" + """14%"">" + "</th><th width=" + """15%"">" + "</th><th width=" + """32%"">" + "</th></tr>")
        sw.WriteLine("<td colspan=" + """7""" + "><font face=" + """Arial""" + " size=" + """2.5""" + " ><B><center>MIVATRO " + "</center></B></font></td>")
        sw.WriteLine("</tr><tr></tr>")
        sw.WriteLine("<td colspan=" + """7""" + "><font face=" + """Arial""" + " size=" + """2.5""" + " ><B><center>  High School Equestrian Teams Coaches/Grooms" + "</center></B></font></td>")
        sw.WriteLine("<tr><td height=" + """38""" + "></td></tr>")
        sw.WriteLine("<tr><td colspan=" + """2""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + "Coach Name" + "</B></font></td>")
        sw.WriteLine("</td><td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + "Position" + "</B></font></td>")
        sw.WriteLine("</td><td colspan=" + """2""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + "Team Name" + "</B></font></td>")
        sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + "Phone #" + "</B></font></td>")
        sw.WriteLine("<td colspan=" + """3""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + "Email" + "</B></font></td></tr>")

        For teamcount = 0 To UBound(bestteamstanding, 1)
            ' A slot with a blank last name is treated as empty and produces no row, even if its
            ' other fields are set.
            If bestteamstanding(teamcount).LastName <> "" Then
                ' Both branches write the same five cells; only the test differs. With displaytype
                ' "Junior", a coach whose team is "West Junior" is kept and one whose team is
                ' "West junior" is not.
                If displaytype = "" Or displaytype = "All" Then
                    ' The name cell joins last name and first name with a comma and no space, so
                    ' LastName "Alpha" and FirstName "Beta" give "Alpha,Beta".
                    sw.WriteLine("<tr></td><td colspan=" + """2""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + bestteamstanding(teamcount).LastName + "," + bestteamstanding(teamcount).FirstName + "</B></font></td>")
                    sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + bestteamstanding(teamcount).Position + "</B></font></td>")
                    sw.WriteLine("<td colspan=" + """2""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + bestteamstanding(teamcount).team + "</B></font></td>")
                    sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + bestteamstanding(teamcount).PrimaryPhone + "</B></font></td>")
                    sw.WriteLine("<td colspan=" + """3""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + bestteamstanding(teamcount).Email + "</B></font></td></tr>")
                ElseIf InStr(bestteamstanding(teamcount).team, displaytype) > 0 Then
                    sw.WriteLine("<tr>" + "<td colspan=" + """2""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + bestteamstanding(teamcount).LastName + "," + bestteamstanding(teamcount).FirstName + "</B></font></td>")
                    sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + bestteamstanding(teamcount).Position + "</B></font></td>")
                    sw.WriteLine("<td colspan=" + """2""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + bestteamstanding(teamcount).team + "</B></font></td>")
                    sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + bestteamstanding(teamcount).PrimaryPhone + "</B></font></td>")
                    sw.WriteLine("<td colspan=" + """3""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + bestteamstanding(teamcount).Email + "</B></font></td></tr>")
                End If
            End If
        Next teamcount
        sw.WriteLine("</table>" + vbCrLf + "</body>" + vbCrLf + "</html>")
        If sw IsNot Nothing Then
            sw.Close()
        End If
    End Sub
    ''' <summary>
    ''' Writes AllTeamsAvailable.htm. Teams that pass the displaytype filter are copied into a
    ''' teamcounts array, riders are tallied per team, and the teams are then listed by division A
    ''' to D with their rider counts. A ruled line closes each division.
    ''' </summary>
    Public Sub createallteamsavailable(displaytype As String)
        Dim teamcount As Integer
        Dim actualteamcount As Integer
        Dim sdivision() As String = {"A", "B", "C", "D"}
        Dim ridernames(10) As meetrider
        Dim allteams(10) As team
        Dim sfilename As String = ""
        System.IO.Directory.CreateDirectory("forms/Misc")
        sfilename = "forms/Misc/AllTeamsAvailable.htm"
        Try
            System.IO.File.Delete(sfilename)
        Catch
        End Try

        ' Both loads happen before the file is opened. allteams supplies names, codes and
        ' divisions, and ridernames supplies the records to be counted. displaytype is also handed
        ' to getallriders.
        getallteams(allteams)
        getallriders(ridernames, displaytype)

        Dim sw As New System.IO.StreamWriter(sfilename)
        sw.WriteLine("   <!DOCTYPE html >" + vbCrLf + "<html><head><meta http-equiv=" + """Content-Type"" content=" + """text/html; charset=ISO-8859-1""> " + vbCrLf)
        sw.WriteLine("<style type=" + """text/css"" >")
        sw.WriteLine(".start{" + vbCrLf + "margin-left: 1px;" + vbCrLf + "margin-right: 1px; " + vbCrLf + "text-align:left;" + vbCrLf + "table-layout: fixed;}")
        sw.WriteLine("table.start th{" + vbCrLf + "border-width: 1px;" + vbCrLf + "margin: 0px;" + vbCrLf + "background-color: white;}")
        sw.WriteLine("table.start td {" + vbCrLf + "border-width: 1px;" + vbCrLf + "margin: 0px;" + vbCrLf + "background-color: white;}")
        sw.WriteLine(" .style2 {" + vbCrLf + "border-width: 1px;" + vbCrLf + "width: 30px;" + vbCrLf + "height:35px;    }" + vbCrLf)
        sw.WriteLine(" .style6{" + vbCrLf + "width: 134px;" + vbCrLf + "height:45px;}" + vbCrLf)
        sw.WriteLine(" .style9{" + vbCrLf + "border-width: 1px;" + vbCrLf + "width: 45px;" + vbCrLf + "height:35px; }")
        sw.WriteLine("</style>" + vbCrLf + "</head>" + vbCrLf + "<body>")
        sw.WriteLine("<table  width=" + """100%""" + "  class=" + """start"">")
        sw.WriteLine("<tr><th width=" + """20%"">" + "</th><th width=" + """2%"">" + "</th><th width=" + """8%"">" + "</th><th width=" + """17%"">" + "</th><th width=" + """5%"">" + "</th><th width=" + """5%"">" + "</th>")
        sw.WriteLine("<th width=" + """5%"">" + "</th><th width=" + """5%"">" + "</th><th width=" + """5%"">" + "</th><th width=" + """5%"">" + "</th><th width=" + """5%"">" + "</th><th width=" + """5%"">" + "</th></tr>")
        sw.WriteLine("<td colspan=" + """13""" + "><font face=" + """Arial""" + " size=" + """2.5""" + " ><B><center>MIVATRO " + "</center></B></font></td>")
        sw.WriteLine("</tr><tr></tr>")
        sw.WriteLine("<td colspan=" + """13""" + "><font face=" + """Arial""" + " size=" + """2.5""" + " ><B><center>  High School Equestrian All Teams Available" + "</center></B></font></td>")
        sw.WriteLine("<tr><td height=" + """38""" + "></td></tr>")
        sw.WriteLine("<td colspan=" + """3""" + "" + " ></td><td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + "Team" + "</B></font></td>")
        sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + "Div" + "</B></font></td>")
        sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + "# Riders" + "</B></font></td>")
        Dim actualteam As Integer
        ' This array grows on demand below. actualteam is both the number of teams copied so far
        ' and the next free slot.
        Dim teams(10) As teamcounts
        actualteam = 0
        For teamcount = 0 To UBound(allteams, 1)
            ' There are three accepted filters. Blank or "All" copies every team, while "Senior"
            ' and "Junior" copy the teams whose name contains that word in any case. Any other
            ' displaytype copies nothing, so the page has headings and division rules only. Every
            ' copied team starts with a rider count of zero.
            If displaytype = "" Or displaytype = "All" Then
                teams(actualteam).division = allteams(teamcount).teamdivision
                teams(actualteam).teamcode = allteams(teamcount).teamcode
                teams(actualteam).teamname = allteams(teamcount).teamname
                teams(actualteam).ridercount = 0
                actualteam += 1
            ElseIf displaytype = "Senior" And InStr(allteams(teamcount).teamname, "Senior", CompareMethod.Text) > 0 Then
                teams(actualteam).division = allteams(teamcount).teamdivision
                teams(actualteam).teamcode = allteams(teamcount).teamcode
                teams(actualteam).teamname = allteams(teamcount).teamname
                teams(actualteam).ridercount = 0
                actualteam += 1
            ElseIf displaytype = "Junior" And InStr(allteams(teamcount).teamname, "Junior", CompareMethod.Text) > 0 Then
                teams(actualteam).division = allteams(teamcount).teamdivision
                teams(actualteam).teamcode = allteams(teamcount).teamcode
                teams(actualteam).teamname = allteams(teamcount).teamname
                teams(actualteam).ridercount = 0
                actualteam += 1
            End If
            ' The array grows before the next copy could overflow it. With 11 slots (0 to 10),
            ' after the eleventh copy actualteam is 11, so the array becomes 0 to 21. Unused slots
            ' keep a blank division and are never printed.
            If actualteam > UBound(teams, 1) Then
                ReDim Preserve teams(actualteam + 10)
            End If

        Next
        ' Each rider with a non-blank last name adds one to every copied team that has an equal
        ' team code. Riders of teams that were filtered out find no slot and are not counted
        ' anywhere.
        For actualteamcount = 0 To UBound(ridernames, 1)
            If ridernames(actualteamcount).lastname <> "" Then
                For teamcount = 0 To UBound(teams, 1)
                    If ridernames(actualteamcount).teamcode = teams(teamcount).teamcode Then
                        teams(teamcount).ridercount += 1
                    End If
                Next
            End If
        Next
        ' Teams are printed in allteams order within each division. A copied team whose division
        ' is not A to D is counted but never shown. The ruled row is written after every division,
        ' including a division with no teams.
        For di = 0 To UBound(sdivision)
            For teamcount = 0 To UBound(teams, 1)
                If teams(teamcount).division = sdivision(di) Then
                    sw.WriteLine("<tr><td colspan=" + """3""" + "" + " ></td><td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + teams(teamcount).teamname + "</B></font></td>")
                    sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + teams(teamcount).division + "</B></font></td>")
                    ' CStr turns the tally into text, so a team with no matching riders shows 0.
                    sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + CStr(teams(teamcount).ridercount) + "</B></font></td>")
                End If
            Next
            sw.WriteLine("<TR>" + "<TD HEIGHT=9 COLSPAN=10 VALIGN=TOP><HR></TD></TR>")
        Next
        sw.WriteLine("</table>" + vbCrLf + "</body>" + vbCrLf + "</html>")
        If sw IsNot Nothing Then
            sw.Close()
        End If
        ' Setting the three arrays to Nothing only releases the local references, since the
        ' routine ends right after.
        teams = Nothing
        ridernames = Nothing
        allteams = Nothing
    End Sub
    ''' <summary>
    ''' Writes MeetTeamsPresent.htm with one block per team. Each block shows the team name,
    ''' division, the count of distinct back numbers, the numbers in groups of five, and an X under
    ''' each of Meet 1 to Meet 7 where any of the team's riders is entered. The main loop relies on
    ''' ridernames keeping each team's rows next to each other: a change of team code between
    ''' neighbouring rows closes the previous team's block.
    ''' </summary>
    Public Sub createmeetteampresent()
        ' Indexed by meet, then team code. Both come from rider fields and are used as array
        ' indices, so the team code must convert to a whole number from 0 to 750, and the meet
        ' number's digit after the dash ("Junior-3" gives 3) is the meet index.
        Dim teampresent(10, 750) As String
        Dim actual As Integer
        Dim actualteamcount As Integer
        ' Holds the back numbers of the team currently being collected. It is replaced with a
        ' fresh 11-slot array each time a team's block has been written.
        Dim backnumbers(10) As String
        Dim sfilename As String = ""
        System.IO.Directory.CreateDirectory("forms/Misc")
        sfilename = "forms/Misc/MeetTeamsPresent.htm"
        Try
            System.IO.File.Delete(sfilename)
        Catch
        End Try

        Dim ridernames(10) As meetrider
        ' Loads every meet rider entry; the empty second argument is the filter value. Both the
        ' presence grid and the block loop below read these rows.
        schedulesqlcalls.getallMeetRiders(ridernames, "")
        ' This first pass marks every meet and team pair that has at least one rider with a team
        ' code, so the meet columns are complete before any row is written.
        For actual = 0 To UBound(ridernames, 1)
            If ridernames(actual).teamcode <> "" Then
                ' The meet value is split on "-" and element 1 is taken. A meet value with no dash
                ' yields a one-element array, so this index raises an exception and the report
                ' stops.
                teampresent(Split(ridernames(actual).meet, "-")(1), ridernames(actual).teamcode) = "X"
            End If
        Next
        ' The file is opened only after the presence grid is complete.
        Dim sw As New System.IO.StreamWriter(sfilename)
        sw.WriteLine("   <!DOCTYPE html >" + vbCrLf + "<html><head><meta http-equiv=" + """Content-Type"" content=" + """text/html; charset=ISO-8859-1""> " + vbCrLf)
        sw.WriteLine("<style type=" + """text/css"" >")
        sw.WriteLine(".start{" + vbCrLf + "margin-left: 1px;" + vbCrLf + "margin-right: 1px; " + vbCrLf + "text-align:left;" + vbCrLf + "table-layout: fixed;}")
        sw.WriteLine("table.start th{" + vbCrLf + "border-width: 1px;" + vbCrLf + "margin: 0px;" + vbCrLf + "background-color: white;}")
        sw.WriteLine("table.start td {" + vbCrLf + "border-width: 1px;" + vbCrLf + "margin: 0px;" + vbCrLf + "background-color: white;}")
        sw.WriteLine(" .style2 {" + vbCrLf + "border-width: 1px;" + vbCrLf + "width: 30px;" + vbCrLf + "height:35px;    }" + vbCrLf)
        sw.WriteLine(" .style6{" + vbCrLf + "width: 134px;" + vbCrLf + "height:45px;}" + vbCrLf)
        sw.WriteLine(" .style9{" + vbCrLf + "border-width: 1px;" + vbCrLf + "width: 45px;" + vbCrLf + "height:35px; }")
        sw.WriteLine("</style>" + vbCrLf + "</head>" + vbCrLf + "<body>")
        sw.WriteLine("<table  width=" + """100%""" + "  class=" + """start"">")
        sw.WriteLine("<tr><th width=" + """20%"">" + "</th><th width=" + """2%"">" + "</th><th width=" + """8%"">" + "</th><th width=" + """17%"">" + "</th><th width=" + """5%"">" + "</th><th width=" + """5%"">" + "</th>")
        sw.WriteLine("<th width=" + """5%"">" + "</th><th width=" + """5%"">" + "</th><th width=" + """5%"">" + "</th><th width=" + """5%"">" + "</th><th width=" + """5%"">" + "</th><th width=" + """5%"">" + "</th></tr>")
        sw.WriteLine("<td colspan=" + """13""" + "><font face=" + """Arial""" + " size=" + """2.5""" + " ><B><center>MIVATRO " + "</center></B></font></td>")
        sw.WriteLine("</tr><tr></tr>")
        sw.WriteLine("<td colspan=" + """13""" + "><font face=" + """Arial""" + " size=" + """2.5""" + " ><B><center>  High School Equestrian Teams Present" + "</center></B></font></td>")
        sw.WriteLine("<tr><td height=" + """38""" + "></td></tr>")

        ' The heading row has Team, Div and # Riders, then Back Numbers over two columns and one
        ' column for each meet from 1 to 7. The meet cells of each block come from teampresent
        ' indexes 1 to 7, so indexes 0 and 8 to 10 are never shown.
        sw.WriteLine("</tr><td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + "Team" + "</B></font></td>")
        sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + "Div" + "</B></font></td>")
        sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + "# Riders" + "</B></font></td>")
        sw.WriteLine("<td colspan=" + """2""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + "Back Numbers" + "</B></font></td>")
        sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + "Meet 1" + "</B></font></td>")
        sw.WriteLine("<td colspan=" + """1""" + "><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + "Meet 2" + "</B></font></td>")
        sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + "Meet 3" + "</B></font></td>")
        sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + "Meet 4" + "</B></font></td>")
        sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + "Meet 5" + "</B></font></td>")
        sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + "Meet 6" + "</B></font></td>")
        sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + "Meet 7" + "</B></font></td></tr>")
        ' Block state: colorckec holds the current team's name and stays blank until the first
        ' team starts. ltlteamcode is that team's code for the teampresent lookups, and
        ' teamdivision is its division.
        Dim ltlteamcode As String = ""
        Dim teamname As String = ""
        Dim colorckec As String = ""
        Dim ridercount As String = 0
        ' blanks collects the back numbers of the current group of five as comma-joined text, and
        ' actbacknumber counts the numbers in that group. firstshowed becomes 1 once the team's
        ' first row, the one carrying the meet marks, has been written.
        Dim blanks As String = ""
        Dim teamdivision As String = ""
        Dim firstshowed As Integer = 0
        Dim countbacknumber As Integer = 0
        Dim actbacknumber As Integer = 0
        For actualteamcount = 0 To UBound(ridernames, 1)
            ' Rows without a team code are skipped entirely. The comparisons below read the row
            ' directly before the current one.
            If ridernames(actualteamcount).teamcode <> "" Then
                ' The first row with a team code opens the first block: its number goes into slot
                ' 0, and that team's name, division and code become current.
                If colorckec = "" Then
                    backnumbers(countbacknumber) = ridernames(actualteamcount).ridernumber
                    colorckec = ridernames(actualteamcount).teamname
                    teamdivision = ridernames(actualteamcount).teamdivision
                    ltlteamcode = (ridernames(actualteamcount).teamcode)
                    ridercount = 1
                ElseIf ridernames(actualteamcount).teamcode = ridernames(actualteamcount - 1).teamcode And ridernames(actualteamcount).ridernumber <> _
                    ridernames(actualteamcount - 1).ridernumber Then
                    countbacknumber = countbacknumber + 1
                    backnumbers(countbacknumber) = ridernames(actualteamcount).ridernumber
                    ' This keeps one free slot ahead. With slots 0 to 10, storing at index 10
                    ' makes 10 > 9 true, and the array grows to 0 to 20 while keeping its
                    ' contents.
                    If countbacknumber > (UBound(backnumbers, 1) - 1) Then
                        ReDim Preserve backnumbers(countbacknumber + 10)
                    End If
                    ridercount = ridercount + 1
                ElseIf ridernames(actualteamcount).teamcode <> ridernames(actualteamcount - 1).teamcode Then
                    teampresent(Split(ridernames(actualteamcount).meet, "-")(1), ridernames(actualteamcount).teamcode) = "X"
                    ' The name and division cells come from the team being closed, not from the
                    ' current row. The current row's data becomes current only after the block has
                    ' been written.
                    sw.WriteLine("<tr><td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + colorckec + "</B></font></td>")
                    sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + teamdivision + "</B></font></td>")


                    ' Array.Sort on strings uses the default culture comparison, so numbers sort
                    ' as text and blank or unset slots come first: {"9", "12", "12", Nothing}
                    ' becomes {Nothing, "12", "12", "9"}. Sorting puts equal numbers side by side
                    ' for the blanking pass.
                    Array.Sort(backnumbers)
                    ridercount = 0
                    actbacknumber = 0
                    firstshowed = 0
                    ' The blanking pass starts at index 1 and clears any number equal to the one
                    ' before it, so {"", "12", "12", "9"} becomes {"", "12", "", "9"}. Blank slots
                    ' are skipped.
                    For countbacknumber = 1 To UBound(backnumbers, 1)
                        If backnumbers(countbacknumber) = "" Then
                            Continue For
                        End If
                        If backnumbers(countbacknumber) = backnumbers(countbacknumber - 1) Then
                            backnumbers(countbacknumber) = ""
                        End If
                    Next
                    ' Counts the non-blank entries from index 1 up. Index 0 holds the
                    ' lowest-sorting entry, which is blank whenever the buffer has an unused slot.
                    ' This count, not the running count kept while collecting, is what the #
                    ' Riders cell shows.
                    For countbacknumber = 1 To UBound(backnumbers, 1)
                        If backnumbers(countbacknumber) <> "" Then
                            ridercount = ridercount + 1
                        End If
                    Next
                    sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + ridercount + "</B></font></td>")
                    ' The numbers are grouped in fives. The first full group goes into the Back
                    ' Numbers cell, followed by the seven meet cells, which ends the row. Each
                    ' later full group gets a row of its own with empty leading cells. With seven
                    ' numbers, the first row takes five, and the last two stay in blanks for the
                    ' tail step below.
                    For countbacknumber = 0 To UBound(backnumbers, 1)
                        If backnumbers(countbacknumber) <> "" Then
                            If actbacknumber = 0 Then
                                blanks = backnumbers(countbacknumber)
                            Else
                                blanks = blanks + "," + backnumbers(countbacknumber)
                            End If
                            actbacknumber = actbacknumber + 1
                            If actbacknumber = 5 And firstshowed = 0 Then
                                sw.WriteLine("<td colspan=" + """2""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + blanks + "</B></font></td>")
                                sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + teampresent(1, ltlteamcode) + "</B></font></td>")
                                sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + teampresent(2, ltlteamcode) + "</B></font></td>")
                                sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + teampresent(3, ltlteamcode) + "</B></font></td>")
                                sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + teampresent(4, ltlteamcode) + "</B></font></td>")
                                sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + teampresent(5, ltlteamcode) + "</B></font></td>")
                                sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + teampresent(6, ltlteamcode) + "</B></font></td>")
                                sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + teampresent(7, ltlteamcode) + "</B></font></td></tr>")
                                actbacknumber = 0
                                blanks = ""
                                firstshowed = 1
                                ' The team's meet marks are cleared once written. A later block
                                ' for the same team code, which occurs if its rows are not
                                ' adjacent, then shows empty meet cells.
                                teampresent(1, ltlteamcode) = ""
                                teampresent(2, ltlteamcode) = ""
                                teampresent(3, ltlteamcode) = ""
                                teampresent(4, ltlteamcode) = ""
                                teampresent(5, ltlteamcode) = ""
                                teampresent(6, ltlteamcode) = ""
                                teampresent(7, ltlteamcode) = ""
                            ElseIf actbacknumber = 5 And firstshowed = 1 Then
                                sw.WriteLine("<tr><td></td><td colspan=" + """2""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + "</B></font></td>")
                                sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + "</B></font></td>")
                                sw.WriteLine("<td colspan=" + """2""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + blanks + "</B></font></td></tr>")
                                actbacknumber = 0
                                blanks = ""
                                firstshowed = 1
                            End If
                        End If
                    Next countbacknumber
                    ' Tail step: if the first row is already written, leftover numbers go on a
                    ' continuation row. If the team had fewer than five numbers, its single row is
                    ' written here with the meet marks. With an exact multiple of five numbers,
                    ' blanks is empty after the loop and no tail is written.
                    If blanks <> "" And firstshowed = 1 Then
                        sw.WriteLine("<td></td><td colspan=" + """2""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + "</B></font></td>")
                        sw.WriteLine("<td colspan=" + """2""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + blanks + "</B></font></td></tr>")
                    ElseIf blanks <> "" And actbacknumber > 0 Then
                        sw.WriteLine("<td colspan=" + """2""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + blanks + "</B></font></td>")
                        sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + teampresent(1, ltlteamcode) + "</B></font></td>")
                        sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + teampresent(2, ltlteamcode) + "</B></font></td>")
                        sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + teampresent(3, ltlteamcode) + "</B></font></td>")
                        sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + teampresent(4, ltlteamcode) + "</B></font></td>")
                        sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + teampresent(5, ltlteamcode) + "</B></font></td>")
                        sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + teampresent(6, ltlteamcode) + "</B></font></td>")
                        sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + teampresent(7, ltlteamcode) + "</B></font></td></tr>")
                    End If
                    ' ReDim without Preserve starts the next team with an empty 11-slot buffer.
                    ' The first number goes to slot 0, and countbacknumber ends at 0, so the next
                    ' stored number lands in slot 1.
                    ReDim backnumbers(10)
                    countbacknumber = 0
                    backnumbers(countbacknumber) = ridernames(actualteamcount).ridernumber

                    countbacknumber = countbacknumber + 1
                    ' The current row's team becomes the open block, and blanks restarts empty.
                    colorckec = ridernames(actualteamcount).teamname
                    teamdivision = ridernames(actualteamcount).teamdivision
                    ridercount = 1
                    ltlteamcode = (ridernames(actualteamcount).teamcode)
                    countbacknumber = 0
                    blanks = ""
                End If
            End If
        Next actualteamcount

        ' The last team never meets a change of code inside the loop, so its block is closed here
        ' with the same steps. If no row had a team code, this writes a row with an empty name and
        ' an empty division.
        sw.WriteLine("<tr><td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + colorckec + "</B></font></td>")
        sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + teamdivision + "</B></font></td>")

        ' The same sort, blanking and counting as in the loop, applied to the last team's numbers.
        Array.Sort(backnumbers)
        ridercount = 0
        actbacknumber = 0
        firstshowed = 0
        For countbacknumber = 1 To UBound(backnumbers, 1)
            If backnumbers(countbacknumber) = "" Then
                Continue For
            End If
            If backnumbers(countbacknumber) = backnumbers(countbacknumber - 1) Then
                backnumbers(countbacknumber) = ""
            End If
        Next
        For countbacknumber = 1 To UBound(backnumbers, 1)
            If backnumbers(countbacknumber) <> "" Then
                ridercount = ridercount + 1
            End If
        Next

        sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + ridercount + "</B></font></td>")
        ' The same grouping into rows of five as in the loop. The meet marks come from the last
        ' team's code, held in ltlteamcode.
        For countbacknumber = 0 To UBound(backnumbers, 1)
            If backnumbers(countbacknumber) <> "" Then
                If actbacknumber = 0 Then
                    blanks = backnumbers(countbacknumber)
                Else
                    blanks = blanks + "," + backnumbers(countbacknumber)
                End If
                actbacknumber = actbacknumber + 1
                If actbacknumber = 5 And firstshowed = 0 Then
                    sw.WriteLine("<td colspan=" + """2""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + blanks + "</B></font></td>")
                    sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + teampresent(1, ltlteamcode) + "</B></font></td>")
                    sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + teampresent(2, ltlteamcode) + "</B></font></td>")
                    sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + teampresent(3, ltlteamcode) + "</B></font></td>")
                    sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + teampresent(4, ltlteamcode) + "</B></font></td>")
                    sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + teampresent(5, ltlteamcode) + "</B></font></td>")
                    sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + teampresent(6, ltlteamcode) + "</B></font></td>")
                    sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + teampresent(7, ltlteamcode) + "</B></font></td></tr>")
                    actbacknumber = 0
                    blanks = ""
                    firstshowed = 1
                    teampresent(1, ltlteamcode) = ""
                    teampresent(2, ltlteamcode) = ""
                    teampresent(3, ltlteamcode) = ""
                    teampresent(4, ltlteamcode) = ""
                    teampresent(5, ltlteamcode) = ""
                    teampresent(6, ltlteamcode) = ""
                    teampresent(7, ltlteamcode) = ""
                ElseIf actbacknumber = 5 And firstshowed = 1 Then
                    sw.WriteLine("<tr><td></td><td colspan=" + """2""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + "</B></font></td>")
                    sw.WriteLine("<td colspan=" + """2""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + blanks + "</B></font></td></tr>")
                    actbacknumber = 0
                    blanks = ""
                    firstshowed = 1
                End If
            End If
        Next countbacknumber
        ' Tail step for the last team, as in the loop. Leftover numbers go on a continuation row,
        ' or the single row with meet marks is written when the team had fewer than five numbers.
        If blanks <> "" And firstshowed = 1 Then
            sw.WriteLine("<td></td><td colspan=" + """2""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + "</B></font></td>")
            sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + "</B></font></td>")
            sw.WriteLine("<td colspan=" + """2""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + blanks + "</B></font></td></tr>")
        ElseIf blanks <> "" And actbacknumber > 0 Then
            sw.WriteLine("<td colspan=" + """2""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + blanks + "</B></font></td>")
            sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + teampresent(1, ltlteamcode) + "</B></font></td>")
            sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + teampresent(2, ltlteamcode) + "</B></font></td>")
            sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + teampresent(3, ltlteamcode) + "</B></font></td>")
            sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + teampresent(4, ltlteamcode) + "</B></font></td>")
            sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + teampresent(5, ltlteamcode) + "</B></font></td>")
            sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + teampresent(6, ltlteamcode) + "</B></font></td>")
            sw.WriteLine("<td colspan=" + """1""" + " ><font face=" + """Arial""" + " size=" + """2.5""" + "><B>" + teampresent(7, ltlteamcode) + "</B></font></td></tr>")
        End If

        sw.WriteLine("</table>" + vbCrLf + "</body>" + vbCrLf + "</html>")
        If sw IsNot Nothing Then
            sw.Close()
        End If
    End Sub
    ''' <summary>
    ''' Writes TeamStandings.htm for the current meet. It sizes a scoring grid, loads class scoring
    ''' and meet points, and passes the open writer to srMiscForms.createSrteamstandings, which
    ''' writes the page. If no meet points are found, the file is left empty.
    ''' </summary>
    Public Sub createteamstandings()
        ' A scoring grid indexed by class slot (0 to 20), judge slot (0 to 3) and division slot (0
        ' to 4), the same shape the class report routines below read.
        Dim bestteamstanding As scoring(,,) = New scoring(20, 3, 4) {}
        Dim allclasses(10) As Districtglobals.individualmeet
        Dim sfilename As String = ""
        Dim teamstandings As String = ""
        Dim maxarraysize As Integer = 45
        ReDim bestteamstanding(20, 3, 4)
        Dim i As Integer
        Dim j As Integer
        Dim K As Integer

        Dim sw As System.IO.StreamWriter

        ' Every cell's entry arrays are sized to 0 to 45 before getmeetpoints runs. In a fresh
        ' array of structures these fields are Nothing, and storing an entry into them would raise
        ' NullReferenceException.
        For i = 0 To UBound(bestteamstanding, 1)
            For j = 0 To UBound(bestteamstanding, 2)
                For K = 0 To UBound(bestteamstanding, 3)
                    ReDim bestteamstanding(i, j, K).RiderNumber(maxarraysize)
                    ReDim bestteamstanding(i, j, K).entrytied(maxarraysize)
                    ReDim bestteamstanding(i, j, K).entryplace(maxarraysize)
                    ReDim bestteamstanding(i, j, K).entrypoints(maxarraysize)
                    ReDim bestteamstanding(i, j, K).entrytime(maxarraysize)
                    ReDim bestteamstanding(i, j, K).entrypenalty(maxarraysize)
                    ReDim bestteamstanding(i, j, K).entrytotaltime(maxarraysize)
                Next
            Next
        Next

        teamstandings = teamstandings & "\"
        ' Fills allclasses with the current meet's class scoring; the empty third argument is a
        ' filter value.
        Call schedulesqlcalls.getscoringforrpts(allclasses, currentmeet.MeetNumber, "")
        System.IO.Directory.CreateDirectory("forms/Misc")
        ' This is the folder created above, written with the other separator.
        sfilename = "forms\Misc\TeamStandings.htm"
        Try
            System.IO.File.Delete(sfilename)
        Catch
        End Try
        ' The file is opened before the points are checked, so even a meet without points leaves
        ' an empty TeamStandings.htm in place of the old page.
        sw = New System.IO.StreamWriter(sfilename)
        schedulesqlcalls.getmeetpoints(bestteamstanding, currentmeet.MeetNumber)
        ' A blank meet number in cell (0, 0, 0) is taken to mean that getmeetpoints found nothing.
        ' The writer is closed and the routine stops.
        If bestteamstanding(0, 0, 0).MeetNumber = "" Then
            sw.Close()
            Exit Sub
        End If
        ' On this path the writer is handed over open and this routine never closes it, so closing
        ' it is left to the called routine.
        Call srMiscForms.createSrteamstandings(sw, allclasses, bestteamstanding, "")
        allclasses = Nothing
        bestteamstanding = Nothing
    End Sub
    ''' <summary>
    ''' Writes RiderEval.htm, a blank evaluation form. It has title lines, a Rider # and Team
    ''' Division line, then a bordered table with 13 numbered rows and a Totals row. It reads no
    ''' data.
    ''' </summary>
    Public Sub createRiderEval()
        Dim sfilename As String = ""
        System.IO.Directory.CreateDirectory("forms/Misc")
        sfilename = "forms/Misc/RiderEval.htm"
        ' The delete is not wrapped in Try here, so a delete error such as a locked file ends this
        ' routine with an exception. A missing file is not an error.
        System.IO.File.Delete(sfilename)
        Dim sw As New System.IO.StreamWriter(sfilename)
        sw.WriteLine("   <!DOCTYPE html >" + vbCrLf + "<html>" + vbCrLf + "<head>")
        sw.WriteLine("<style type=" + """text/css"" >")
        sw.WriteLine("start{" + vbCrLf)
        sw.WriteLine("margin-left: 25px;" + vbCrLf)
        sw.WriteLine("margin-right: 25px; " + vbCrLf)
        sw.WriteLine("text-align:left;" + vbCrLf)
        sw.WriteLine("table-layout: fixed;}" + vbCrLf)
        ' These rules give the cells of a table with class start a solid black 1px border, which
        ' draws the grid of the form below.
        sw.WriteLine("table.start th{" + vbCrLf)
        sw.WriteLine("border-width: 1px;" + vbCrLf)
        sw.WriteLine("margin: 0px;" + vbCrLf)
        sw.WriteLine("border-style: solid;" + vbCrLf)
        sw.WriteLine("border-color: black;" + vbCrLf)
        sw.WriteLine("background-color: white;}" + vbCrLf)
        sw.WriteLine("table.start td {" + vbCrLf)
        sw.WriteLine("border-width: 1px;" + vbCrLf)
        sw.WriteLine("margin: 0px;" + vbCrLf)
        sw.WriteLine("border-style: solid;" + vbCrLf)
        sw.WriteLine("border-color: black;" + vbCrLf)
        sw.WriteLine("background-color: white;}" + vbCrLf)
        sw.WriteLine(" .style2 {" + vbCrLf)
        sw.WriteLine("width: 15px;" + vbCrLf)
        sw.WriteLine("height:35px;    }" + vbCrLf)
        sw.WriteLine(".style6{" + vbCrLf)
        sw.WriteLine("width: 134px;" + vbCrLf)
        sw.WriteLine("height:45px;}" + vbCrLf)
        sw.WriteLine(".style9{" + vbCrLf)
        sw.WriteLine("border-width: 1px;" + vbCrLf)
        sw.WriteLine("width: 45px;" + vbCrLf)
        sw.WriteLine("height:35px; }" + vbCrLf)
        sw.WriteLine("</style>" + vbCrLf + "</head>" + vbCrLf + "<body>")
        sw.WriteLine("<center><div align=" + """center""><font face=" + """Arial""" + " size=" + """2.5""" + "><b>MIVATRO" + "</b></font></div></center>")
        sw.WriteLine("<table width=" + """100%""" + "> " + vbCrLf)
        sw.WriteLine("<tbody><tr><td width=" + """0""" + "" + "></td><th width=" + """25%""" + "></th><th width=" + """6%""" + "></th><th width=" + """3%""" + "></th><th width=" + """6%""" + "></th>" + vbCrLf)
        sw.WriteLine("<th width=" + """10%""" + "></th><th width=" + """7%""" + "></th><th width=" + """9%""" + "></th><th width=" + """22%""" + "></th><th width=" + """12%""" + "></th><th width=" + """0%""" + "></th></tr>" + vbCrLf)

        sw.WriteLine("<tr><td height=" + """23""" + "></td><td></td><td colspan=" + """5""" + " align=" + """center""" + " nowrap=" + """""" + " valign=" + """TOP""" + "><font face=" + """Arial""" + " size=" + """3""" + ">" + vbCrLf)

        sw.WriteLine("<b>VALVOZO District &nbsp;&nbsp;&nbsp;&nbsp;16 </b></font></td></tr>" + vbCrLf)
        sw.WriteLine("<tr></tr>" + vbCrLf)

        sw.WriteLine("<tr><td width=" + """0""" + "" + "></td><th width=" + """25%""" + "></th><th width=" + """6%""" + "></th><th width=" + """3%""" + "></th><th width=" + """6%""" + "></th>" + vbCrLf)
        sw.WriteLine("<th width=" + """10%""" + "></th><th width=" + """7%""" + "></th><th width=" + """9%""" + "></th><th width=" + """22%""" + "></th><th width=" + """12%""" + "></th><th width=" + """0%""" + "></th></tr>" + vbCrLf)

        sw.WriteLine("<tr><td height=" + """23""" + "></td><td></td><td colspan=" + """5""" + " align=" + """center""" + " nowrap=" + """""" + " valign=" + """TOP""" + "><font face=" + """Arial""" + " size=" + """3""" + ">" + vbCrLf)

        sw.WriteLine("<b>Rider Evaluation Sheet</b></font></td></tr>" + vbCrLf)
        sw.WriteLine("<tr><td height=" + """5""" + "></td><td class=" + """style1""" + "></td><td colspan=" + """5""" + " valign=" + """TOP""" + "><hr></td></tr>" + vbCrLf)
        sw.WriteLine("<tr><td height=" + """18""" + "></td></tr>" + vbCrLf)
        sw.WriteLine("<tr><td height=" + """10""" + "></td><td class=" + """style1""" + " <td></td><td colspan=" + """2""" + " nowrap=" + """""" + " valign=" + """TOP""" + "><font face=" + """Arial""" + " size=" + """2""" + ">" + vbCrLf)
        sw.WriteLine("<b>Rider # </b></font></td><td colspan=" + """2""" + " nowrap=" + """""" + " valign=" + """TOP""" + "><font face=" + """Arial""" + " size=" + """2""" + ">Team Division</td>" + vbCrLf)
        sw.WriteLine("<tr><td height=" + """5""" + "></td><td class=" + """style1""" + " td=" + """""" + "></td><td colspan=" + """5""" + " valign=" + """TOP""" + "><hr></td></tr>" + vbCrLf)
        sw.WriteLine("</tbody></table>" + vbCrLf)

        ' The second table carries the start class, so the border rules apply to it. Its six
        ' headings (#, Letter, Movement, Points, Score, Notes) match the six cells of each
        ' numbered row.
        sw.WriteLine("<table width=" + """100%""" + "class=" + """start""" + " >" + vbCrLf)
        sw.WriteLine("<tbody ><tr><td width=" + """5%""" + " align =" + """center""" + ">#</td><th width=" + """5%""" + "align =" + """center""" + " >Letter</th>" + vbCrLf)
        sw.WriteLine("<th width=" + """25%""" + "align =" + """center""" + " >Movement</th><th width=" + """5%""" + "align =" + """center""" + " >Points</th><th width=" + """5%""" + "align =" + """center""" + " >Score</th>" + vbCrLf)
        sw.WriteLine("<th width=" + """25%""" + "align =" + """center""" + " >Notes</th></tr>" + vbCrLf)

        ' Each numbered row has one labelled cell and five empty ones. To change the number of
        ' rows, add or remove lines here, because there is no loop.
        sw.WriteLine("<tr><td align =" + """center""" + " class=" + """style2""" + ">1</td><td></td><td></td><td></td><td></td><td></td></tr>" + vbCrLf)
        sw.WriteLine("<tr><td align =" + """center""" + " class=" + """style2""" + ">2</td><td></td><td></td><td></td><td></td><td></td></tr>" + vbCrLf)
        sw.WriteLine("<tr><td align =" + """center""" + " class=" + """style2""" + ">3</td><td></td><td></td><td></td><td></td><td></td></tr>" + vbCrLf)
        sw.WriteLine("<tr><td align =" + """center""" + " class=" + """style2""" + ">4</td><td></td><td></td><td></td><td></td><td></td></tr>" + vbCrLf)
        sw.WriteLine("<tr><td align =" + """center""" + " class=" + """style2""" + ">5</td><td></td><td></td><td></td><td></td><td></td></tr>" + vbCrLf)
        sw.WriteLine("<tr><td align =" + """center""" + " class=" + """style2""" + ">6</td><td></td><td></td><td></td><td></td><td></td></tr>" + vbCrLf)
        sw.WriteLine("<tr><td align =" + """center""" + " class=" + """style2""" + ">7</td><td></td><td></td><td></td><td></td><td></td></tr>" + vbCrLf)
        sw.WriteLine("<tr><td align =" + """center""" + " class=" + """style2""" + ">8</td><td></td><td></td><td></td><td></td><td></td></tr>" + vbCrLf)
        sw.WriteLine("<tr><td align =" + """center""" + " class=" + """style2""" + ">9</td><td></td><td></td><td></td><td></td><td></td></tr>" + vbCrLf)
        sw.WriteLine("<tr><td align =" + """center""" + " class=" + """style2""" + ">10</td><td></td><td></td><td></td><td></td><td></td></tr>" + vbCrLf)
        sw.WriteLine("<tr><td align =" + """center""" + " class=" + """style2""" + ">11</td><td></td><td></td><td></td><td></td><td></td></tr>" + vbCrLf)
        sw.WriteLine("<tr><td align =" + """center""" + " class=" + """style2""" + ">12</td><td></td><td></td><td></td><td></td><td></td></tr>" + vbCrLf)
        sw.WriteLine("<tr><td align =" + """center""" + " class=" + """style2""" + ">13</td><td></td><td></td><td></td><td></td><td></td></tr>" + vbCrLf)

        ' In the Totals row, the label sits in the third cell, under Movement.
        sw.WriteLine("<tr><td align =" + """center""" + " class=" + """style2""" + "></td><td></td><td align =" + """right""" + " class=" + """style2""" + ">Totals</td><td></td><td></td><td></td></tr>" + vbCrLf)

        sw.WriteLine("</tbody></table>" + vbCrLf + "</body>" + vbCrLf + "</html>")


        If sw IsNot Nothing Then
            sw.Close()
        End If
    End Sub
    ''' <summary>
    ''' Writes TopTeamStandings.htm. For each division A to D it ranks teams by their meet total.
    ''' When withriders is True, it also lists under each team the riders with non-zero point
    ''' totals, ordered by the same comparer. Points come from getmeetpoints and pass through
    ''' getscoringforindividuals and then getscoringforteams, both called with meet index 1.
    ''' </summary>
    Public Sub CreateTopTeamStandings(withriders As Boolean)
        Dim ridernames(10) As meetrider
        Dim bestteamstanding As scoring(,,) = New scoring(20, 3, 4) {}
        Dim indtigstanding(20) As srMiscForms.individteam
        Dim allteams(10) As team
        Dim sfilename As String = ""
        Dim sdivision() As String = {"A", "B", "C", "D"}
        Dim actualmeet As Integer
        Dim actualteamcount As Integer

        Dim ltlridername As String
        Dim sw As System.IO.StreamWriter
        '                       for sorting the array from largest to smallest
        Dim total(10) As Double
        Dim teamcode(10) As String
        Dim rndtotal(10) As Double
        Dim rndteamcode(10) As String
        Dim myRC As New srMiscForms.myReverserClass

        System.IO.Directory.CreateDirectory("forms/Misc")
        sfilename = "forms/Misc/TopTeamStandings.htm"
        Try
            System.IO.File.Delete(sfilename)
        Catch
        End Try
        ' The rider list is loaded for the current meet type, but indtigstanding is sized from the
        ' module-level MeetRiders array, giving one standing slot per entry there.
        schedulesqlcalls.getallMeetRiders(ridernames, currentmeet.TypeofMeet)
        ReDim indtigstanding(UBound(MeetRiders, 1))
        Dim actual As Integer
        ' Each standing gets meet slots 0 to 10, and each meet slot gets place, points and classes
        ' arrays of 0 to 20, so the scoring helpers can store values by index.
        For actual = 0 To UBound(indtigstanding, 1)
            ReDim indtigstanding(actual).meets(10)
            For actualmeet = 0 To 10
                ReDim indtigstanding(actual).meets(actualmeet).place(20)
                ReDim indtigstanding(actual).meets(actualmeet).points(20)
                ReDim indtigstanding(actual).meets(actualmeet).classes(20)
            Next
        Next
        Dim teamresults(20) As srMiscForms.teamscore
        ' Gives teamresults one slot more than MeetTeams has. The loop below gives meet arrays (0
        ' to 8) to every slot except the last.
        ReDim teamresults(UBound(MeetTeams) + 1)
        Dim actualcount As Integer
        For actual = 0 To (UBound(teamresults) - 1)
            ReDim teamresults(actual).meet(8)
        Next
        ' Every judge slot gets entry arrays, as getmeetpoints fills every judge's card it reads.
        ReDim bestteamstanding(20, 3, 4)
        Dim actualint As Integer
        Dim actualjudge As Integer
        For actualint = 0 To UBound(bestteamstanding, 1)
            For actualjudge = 0 To UBound(bestteamstanding, 2)
                For actualcount = 0 To UBound(bestteamstanding, 3)
                    ' Each array gets 46 entries (0 to maxaccumdentries), the same size the class
                    ' report routines use.
                    ReDim bestteamstanding(actualint, actualjudge, actualcount).RiderNumber(maxaccumdentries)
                    ReDim bestteamstanding(actualint, actualjudge, actualcount).entrytied(maxaccumdentries)
                    ReDim bestteamstanding(actualint, actualjudge, actualcount).entryplace(maxaccumdentries)
                    ReDim bestteamstanding(actualint, actualjudge, actualcount).entrypoints(maxaccumdentries)
                    ReDim bestteamstanding(actualint, actualjudge, actualcount).entrytime(maxaccumdentries)
                    ReDim bestteamstanding(actualint, actualjudge, actualcount).entrypenalty(maxaccumdentries)
                    ReDim bestteamstanding(actualint, actualjudge, actualcount).entrytotaltime(maxaccumdentries)
                Next
            Next
        Next
        Call schedulesqlcalls.getmeetpoints(bestteamstanding, currentmeet.MeetNumber)
        ' A class number in cell (1, 1, 1) is taken as proof that points were loaded. Otherwise no
        ' scoring runs, the entries of teamresults keep blank divisions, every total stays 0, and
        ' each division prints its "No Division ... teams Available" line.
        If bestteamstanding(1, 1, 1).classnumber <> "" Then
            ' The order matters: individual standings are built from the grid first, then team
            ' results are built from those standings and the team list.
            Call getscoringforindividuals(bestteamstanding, indtigstanding, 1)
            Call sqlcallsadmin.getallteams(allteams)
            Call getscoringforteams(indtigstanding, 1, teamresults, allteams)
        End If

        sw = New System.IO.StreamWriter(sfilename)
        sw.WriteLine(" <!DOCTYPE html PUBLIC>")
        sw.WriteLine("<html>")
        sw.WriteLine("<body>")
        sw.WriteLine("<table border=" + """0""" + " width=100% >")

        sw.WriteLine("<tr><th width=5%>" + "</th><th width=6%>" + "</th><th width=3%>" + "</th><th width=6%>" + "</th> </tr>")
        sw.WriteLine("<tr><td height=23>" + "</td><td colspan=1 nowrap valign=TOP>" + "<font face=" + """Arial""" + " size=3>" + "</td></tr>")
        sw.WriteLine("<tr><td>" + "</td><td colspan=1 nowrap valign=TOP>" + "<font face=" + """Arial""" + " size=3>" + "<b>MIVATRO" + "</b></font></div></center>" + "</tr>")
        sw.WriteLine("<tr><td height=23>" + "</td><td colspan=5 nowrap valign=TOP>" + "<font face=" + """Arial""" + " size=3>")
        sw.WriteLine("<b>VALVOZO District " + currentmeet.DistrictNumber + " Senior Top Team Results </b></font></td></tr>")
        sw.WriteLine("<tr><td height=23>" + "</td><td colspan=5 nowrap valign=TOP " + "<font face=" + """Arial""" + " size=3>" + "</td></tr>")

        sw.WriteLine("<tr><td height=23>" + "</td><td colspan=5 nowrap valign=TOP>" + "<font face=" + """Arial""" + " size=3>")
        sw.WriteLine("<b>" + currentmeet.MeetNumber + "&nbsp" + "&nbsp" + "&nbsp" + "&nbsp" + "&nbsp" + "&nbsp" + "&nbsp" + "&nbsp" + _
                     currentmeet.DateScored + "</b></font></td></tr>")
        sw.WriteLine("<tr><td colspan=5 valign=TOP><hr></td></tr>")
        sw.WriteLine("</table>")
        sw.WriteLine("<table border=" + """0""" + " width=100% >")
        sw.WriteLine("<tr><th width=3%>" + "</th><th width=11%>" + "</th><th width=15%>" + "</th><th width=3%>" + "</th><th width=3%>" + "</th><th width=3%>" + "</th><th width=3%>" + "</th></tr>")
        Dim divisioncount As Integer
        Dim teamcount As Integer
        Dim meetcount As Integer
        Dim teamname As String
        For divisioncount = 0 To UBound(sdivision)
            sw.WriteLine("<tr><td colspan=8 valign=TOP><hr></td></tr>")

            sw.WriteLine("<tr><td colspan=3 nowrap align=center valign=TOP>" + "<font face=" + """Arial""" + " size=2>" + "<b>" + "Division " + sdivision(divisioncount) + " Top Teams" + "</b></font></td></TR>")
            sw.WriteLine("<tr><td colspan=8 valign=TOP><hr></td></tr>")
            ' Fresh arrays are built for each division, sized to teamresults. teamcount is the
            ' next free slot, and the arrays grow ten past the bound when they fill.
            ReDim total(UBound(teamresults, 1))
            ReDim teamcode(UBound(teamresults, 1))
            teamcount = 0
            For actualteamcount = 0 To UBound(teamresults, 1)
                If teamresults(actualteamcount).teamdivision <> "" Then
                    If teamresults(actualteamcount).teamdivision = sdivision(divisioncount) Then
                        total(teamcount) = teamresults(actualteamcount).meettotals
                        teamcode(teamcount) = teamresults(actualteamcount).teamcode
                        teamcount = teamcount + 1
                        If teamcount > UBound(total, 1) Then
                            ReDim Preserve total(teamcount + 10)
                            ReDim Preserve teamcode(teamcount + 10)
                        End If
                    End If
                End If
            Next actualteamcount
            ' Sorts total and teamcode together with total as the key, so each code stays paired
            ' with its total. Array.Sort is not stable, so the order of equal totals is not fixed.
            Array.Sort(total, teamcode, myRC)
            teamname = ""


            ' The rank is the position plus one, so tied totals get different ranks; totals 30, 30
            ' and 12 print as ranks 1, 2 and 3. Zero totals, including unused slots, are skipped,
            ' and a zero in slot 0 prints the no-teams line instead.
            For actualteamcount = 0 To UBound(teamcode, 1)
                If total(actualteamcount) = 0 Then
                    If actualteamcount = 0 Then
                        sw.WriteLine("<tr><td colspan=1 nowrap valign=TOP>" + "<font face=" + """Arial""" + " size=2>" + "<b>1</b></font></td>")
                        sw.WriteLine("<td colspan=1 nowrap valign=TOP>" + "<font face=" + """Arial""" + " size=2>" + "<b>" + "No Division " + sdivision(divisioncount) + " teams Available" + "</b></font></td>")
                        sw.WriteLine("<TD HEIGHT=19 class=""style1""</TD>" + "<TD COLSPAN=4 NOWRAP VALIGN=TOP></TD>")
                        sw.WriteLine("<TD COLSPAN=2 NOWRAP VALIGN=TOP>" + "<FONT FACE=" + """Arial""" + " SIZE=" + "2>" + "</FONT></TD></TR>")
                    End If
                    Continue For
                End If
                ' The displayed name is looked up by code for each team that gets printed.
                Call sqlcallsadmin.getteamname(teamcode(actualteamcount), teamname)
                sw.WriteLine("<tr><td colspan=1 nowrap valign=TOP>" + "<font face=" + """Arial""" + " size=2>" + "<b>" + CStr((actualteamcount + 1)) + "</b></font></td>")


                sw.WriteLine("<td colspan=1 nowrap valign=TOP>" + "<font face=" + """Arial""" + " size=2>" + "<b>" + teamname + "</b></font></td>")
                sw.WriteLine("<TD HEIGHT=19 class=""style1""</TD>" + "<TD COLSPAN=4 NOWRAP VALIGN=TOP></TD>")
                sw.WriteLine("<TD COLSPAN=2 NOWRAP VALIGN=TOP>" + "<FONT FACE=" + """Arial""" + " SIZE=" + "2>" + "<B>" + "Total Points:" + "&nbsp" + "&nbsp" + "&nbsp" _
                             + "&nbsp" + "&nbsp" + "&nbsp" + "&nbsp" + "&nbsp" + "</B>" + CStr(total(actualteamcount)) + "</FONT></TD></TR>")
                If withriders Then
                    sw.WriteLine("<tr><td height=9 class=""style1""</TD><td colspan=8 valign=TOP><hr></td></tr>")
                    ' Collects this team's riders from every standing that has the same team code.
                    ' rndtotal is rebuilt zeroed for each team. rndteamcode keeps each standing's
                    ' index as text, and rndtotal sums the standing's points for meet slot 1 over
                    ' every index of its points array; points 5, 3 and 2 give 10.
                    ReDim rndtotal(UBound(indtigstanding, 1))
                    ReDim rndteamcode(UBound(indtigstanding, 1))
                    teamcount = 0
                    For actualint = 0 To UBound(indtigstanding)
                        If indtigstanding(actualint).teamcode = teamcode(actualteamcount) Then
                            rndteamcode(teamcount) = actualint
                            For meetcount = 0 To UBound(indtigstanding(actualint).meets(1).points, 1)
                                rndtotal(teamcount) = rndtotal(teamcount) + indtigstanding(actualint).meets(1).points(meetcount)
                            Next meetcount
                            teamcount = teamcount + 1
                        End If
                    Next actualint
                    ' Reorders the stored indexes along with their totals, so the loop below walks
                    ' the riders in sorted order and finds each standing through its stored index.
                    Array.Sort(rndtotal, rndteamcode, myRC)

                    For actualint = 0 To UBound(rndteamcode)
                        ' Zero totals are skipped, which also drops unused slots and riders who
                        ' scored nothing.
                        If rndtotal(actualint) = 0 Then
                            Continue For
                        End If
                        sw.WriteLine("<tr><td height=28 class=""style1""></td>")
                        ' The label is the rider number, two spaces, the first name, a space and
                        ' the last name.
                        ltlridername = indtigstanding(rndteamcode(actualint)).ridernumber + "  " + _
                           indtigstanding(rndteamcode(actualint)).riderfirstname + " " + indtigstanding(rndteamcode(actualint)).riderlastname
                        sw.WriteLine("<td></td>" + "<td colspan=1 nowrap valign=TOP>" + "<font face=" + """Arial""" + " size=2>" + "<b>" + ltlridername + " " + "</b></font></td>")
                        sw.WriteLine("<TD COLSPAN=2 NOWRAP VALIGN=TOP></TD>")
                        sw.WriteLine("<TD COLSPAN=2 NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=" + "2>" + "<B>" + "Total Points:" + "&nbsp" + "&nbsp" + "&nbsp" _
                               + "&nbsp" + "&nbsp" + "&nbsp" + "&nbsp" + "&nbsp" + "</B>" + CStr(rndtotal(actualint)) + "</FONT></TD></TR>")

                    Next
                    ' When withriders is True, an empty spacer row closes each team's rider list.
                    sw.WriteLine(" <tr><td height=28 class=""style1""></td>")
                    sw.WriteLine("<td colspan=1 nowrap valign=TOP>" + "<font face=" + """Arial""" + " size=2>" + "</font></td></tr>")

                End If
            Next
        Next

        sw.WriteLine("<TR>" + "<TD ></TD></TR>")
        sw.WriteLine("</TABLE>")
        sw.WriteLine(" </body>")
        sw.WriteLine(" </html>")
        If sw IsNot Nothing Then
            sw.Close()
        End If
    End Sub
    ''' <summary>
    ''' Writes TeamLists.htm. For each division A to D it numbers from 1 the teams whose name
    ''' contains currentmeet.TypeofMeet, compared case-sensitively. Under each team it lists the
    ''' riders that have that team code and a non-blank last name.
    ''' </summary>
    Public Sub createteamlist()
        Dim ridernames(10) As meetrider
        Dim allteams(10) As team
        Dim sfilename As String = ""
        Dim sdivision() As String = {"A", "B", "C", "D"}
        Dim actualteamcount As Integer
        Dim riderlist As String
        Dim sw As System.IO.StreamWriter
        System.IO.Directory.CreateDirectory("forms/Misc")
        sfilename = "forms/Misc/TeamLists.htm"
        Try
            System.IO.File.Delete(sfilename)
        Catch
        End Try
        ' Riders are loaded for the current meet type, and teams come from getallteams; both loads
        ' finish before the file is opened.
        getallriders(ridernames, currentmeet.TypeofMeet)

        getallteams(allteams)
        sw = New System.IO.StreamWriter(sfilename)
        sw.WriteLine(" <!DOCTYPE html PUBLIC>")
        sw.WriteLine("<html>")
        sw.WriteLine("<body>")
        sw.WriteLine("<table border=" + """0""" + " width=100% >")
        sw.WriteLine("<tr><th width=5%>" + "</th><th width=6%>" + "</th><th width=3%>" + "</th><th width=6%>" + "</th> </tr>")
        sw.WriteLine("<tr><td height=23>" + "</td><td colspan=1 nowrap valign=TOP>" + "<font face=" + """Arial""" + " size=3>" + "</td></tr>")
        sw.WriteLine("<tr><td>" + "</td><td colspan=1 nowrap valign=TOP>" + "<font face=" + """Arial""" + " size=3>" + "<b>MIVATRO" + "</b></font></div></center>" + "</tr>")
        sw.WriteLine("<tr><td height=23>" + "</td><td colspan=5 nowrap valign=TOP>" + "<font face=" + """Arial""" + " size=3>")
        sw.WriteLine("<b>VALVOZO District " + currentmeet.DistrictNumber + " Senior Team List </b></font></td></tr>")
        sw.WriteLine("<tr><td height=23>" + "</td><td colspan=5 nowrap valign=TOP " + "<font face=" + """Arial""" + " size=3>")
        sw.WriteLine("<tr><td colspan=5 valign=TOP><hr></td></tr>")

        sw.WriteLine("</table>")
        sw.WriteLine("<table border=" + """0""" + " width=100% >")
        sw.WriteLine("<tr><th width=3%>" + "</th><th width=11%>" + "</th><th width=15%>" + "</th><th width=3%>" + "</th><th width=3%>" + "</th><th width=3%>" + "</th><th width=3%>" + "</th></tr>")
        Dim divisioncount As Integer
        Dim actualteam As Integer
        Dim actualrider As Integer
        For divisioncount = 0 To UBound(sdivision)
            ' Team numbering restarts at 1 in each division.
            actualteam = 1
            sw.WriteLine("<tr><td colspan=8 valign=TOP><hr></td></tr>")
            sw.WriteLine("<tr><td colspan=3 nowrap align=center valign=TOP>" + "<font face=" + """Arial""" + " size=2>" + "<b>" + "Division " + sdivision(divisioncount) + "  Teams" + "</b></font></td></TR>")
            sw.WriteLine("<tr><td colspan=8 valign=TOP><hr></td></tr>")
            For actualteamcount = 0 To UBound(allteams, 1)
                ' A blank name marks an empty slot. After that, the name must contain the meet
                ' type ("Senior" keeps "Lake Senior"), and the division must equal the current
                ' letter.
                If allteams(actualteamcount).teamname = "" Then
                    Continue For
                End If
                If InStr(allteams(actualteamcount).teamname, currentmeet.TypeofMeet) <= 0 Then
                    Continue For
                End If
                If allteams(actualteamcount).teamdivision <> sdivision(divisioncount) Then
                    Continue For
                End If
                sw.WriteLine("<tr><td colspan=1 nowrap valign=TOP>" + "<font face=" + """Arial""" + " size=2>" + "<b>" + CStr(actualteam) + "</b></font></td>")
                sw.WriteLine("<td colspan=1 nowrap valign=TOP>" + "<font face=" + """Arial""" + " size=2>" + "<b>" + allteams(actualteamcount).teamname + "</b></font></td>")
                sw.WriteLine("<TD HEIGHT=19 class=""style1""</TD>" + "<TD COLSPAN=4 NOWRAP VALIGN=TOP></TD>")
                actualteam = actualteam + 1
                For actualrider = 0 To UBound(ridernames)
                    If ridernames(actualrider).lastname = "" Then
                        Continue For
                    End If
                    If ridernames(actualrider).teamcode = allteams(actualteamcount).teamcode Then
                        sw.WriteLine("<tr><td height=28 class=""style1""></td>")
                        ' The rider line is the number, six non-breaking spaces and a space, then
                        ' the first and last name.
                        riderlist = ridernames(actualrider).ridernumber + "&nbsp" + "&nbsp" + "&nbsp" + "&nbsp" + "&nbsp" + "&nbsp" + _
                                " " + ridernames(actualrider).firstname + " " + ridernames(actualrider).lastname
                        sw.WriteLine("<td></td>" + "<td colspan=1 nowrap valign=TOP>" + "<font face=" + """Arial""" + " size=2>" + "<b>" + riderlist + " " + "</b></font></td>")
                        sw.WriteLine("<TD COLSPAN=2 NOWRAP VALIGN=TOP></TD></TR>")
                    End If
                Next actualrider
                ' A rule follows each listed team, including a team with no riders.
                sw.WriteLine("<tr><td colspan=8 valign=TOP><hr></td></tr>")
            Next actualteamcount
        Next
        sw.WriteLine("<TR>" + "<TD ></TD></TR>")
        sw.WriteLine("</TABLE>")
        sw.WriteLine(" </body>")
        sw.WriteLine(" </html>")
        If sw IsNot Nothing Then
            sw.Close()
        End If
    End Sub
    ''' <summary>
    ''' Writes speed class result pages. When classnumber and checkedring are both -1, it makes one
    ''' file for each division 1 to 4 and each speed class slot that has data. Otherwise it makes
    ''' one file for class slot classnumber in division checkedring and returns the file's path in
    ''' outfilename. Each file holds one table for each judge slot that has a judge number, showing
    ''' 16 entry rows with total time, run time, penalty, place, points, rider and team.
    ''' </summary>
    Sub createspeedreport(allriders() As meetrider, classnumber As Integer, checkedring As Integer, ByRef outfilename As String, typeofmatch As String)
        Dim divisions() As String = {"1", "2", "3", "4"}
        Dim drring As String = ""
        Dim sfilename As String
        Dim sdesc As String
        Dim aridercount As Integer
        ' Declared with a judge dimension of 0 to 2, then rebuilt below with 0 to 3 from
        ' classesitems, which holds 3 at that point. classesitems is reused later for other
        ' values.
        Dim bestteamstanding(20, 2, 4) As scoring
        Dim classesitems As Integer
        Dim sring As Integer
        Dim myshowfolder As String = ""
        Dim name As String = ""
        Dim teamcode As String = ""
        Dim teamname As String = ""
        Dim divirider As String = ""
        classesitems = 3
        Dim countercrap As Integer
        Dim km As Integer

        ReDim bestteamstanding(20, classesitems, 4)

        ' Sizes each cell's entry arrays to 0 to maxaccumdentries before getmeetpoints stores into
        ' them.
        For km = 0 To UBound(bestteamstanding, 1)
            For countercrap = 0 To UBound(bestteamstanding, 2)
                For recordcount = 0 To UBound(bestteamstanding, 3)
                    ReDim bestteamstanding(km, countercrap, recordcount).RiderNumber(maxaccumdentries)
                    ReDim bestteamstanding(km, countercrap, recordcount).entrytied(maxaccumdentries)
                    ReDim bestteamstanding(km, countercrap, recordcount).entryplace(maxaccumdentries)
                    ReDim bestteamstanding(km, countercrap, recordcount).entrypoints(maxaccumdentries)
                    ReDim bestteamstanding(km, countercrap, recordcount).entrytime(maxaccumdentries)
                    ReDim bestteamstanding(km, countercrap, recordcount).entrypenalty(maxaccumdentries)
                    ReDim bestteamstanding(km, countercrap, recordcount).entrytotaltime(maxaccumdentries)
                Next
            Next
        Next
        Call schedulesqlcalls.getmeetpoints(bestteamstanding, currentmeet.MeetNumber)

        ' The folder and the class data follow typeofmatch; the page title follows
        ' currentmeet.TypeofMeet instead.
        ' Junior pages take the junior classes' names, numbers and pictures, senior pages the senior ones.
        Dim reportclasses As Object = If(typeofmatch = "Junior", CObj(jclasses), CObj(sclasses))
        ' Junior pages go to forms/jrrpts and all others to forms/srrpts. Only the exact value
        ' "Junior" picks the junior folder.
        If typeofmatch = "Junior" Then
            System.IO.Directory.CreateDirectory("forms/jrrpts")
            myshowfolder = "forms/jrrpts/"
            classesitems = 14
        Else
            System.IO.Directory.CreateDirectory("forms/srrpts")
            myshowfolder = "forms/srrpts/"
            classesitems = 13
        End If

        If classnumber = -1 And checkedring = -1 Then
            ' sring runs from 1 to 4. It indexes division slot sring of the grid, and
            ' divisions(sring - 1) gives the printed label "1" to "4".
            For sring = 1 To UBound(divisions, 1) + 1
                ' Speed classes occupy class slots 14 up to the top slot. Slot n is described by
                ' reportclasses(n - 1).
                For bestring = 14 To UBound(bestteamstanding, 1)
                    ' A file is made only for slots that have a meet number in record slot 0 and a
                    ' picture name in reportclasses.
                    If bestteamstanding(bestring, 0, sring).MeetNumber <> "" And reportclasses(bestring - 1).picname <> "" Then
                        'create all class for this division and this meet
                        Dim picnameparts() As String = Split(UCase(reportclasses(bestring - 1).picname), "FORM")
                        Dim picnumberparts() As String = Split(picnameparts(1), ".BMP")

                        ' The file name is the meet number, a dash, the division, "speedclass",
                        ' the picture number and today's date as yyyy-MM-dd, so meet "M3" in
                        ' division 2 gives "M3-2speedclass15" plus the date. A run on another day
                        ' makes a new file, and a run on the same day overwrites the existing one.
                        sfilename = currentmeet.MeetNumber + "-" + Trim(divisions(sring - 1)) + "speedclass" + picnumberparts(0) + Format(Today, "yyyy-MM-dd")
                        sfilename = myshowfolder + sfilename + ".htm"

                        Dim sw As New System.IO.StreamWriter(sfilename)

                        ' The title depends on whether currentmeet.TypeofMeet contains "Junior",
                        ' compared case-sensitively, and adds the district number.
                        If InStr(currentmeet.TypeofMeet, "Junior") > 0 Then
                            sdesc = "Junior  " + currentmeet.DistrictNumber
                        Else
                            sdesc = "Senior  " + currentmeet.DistrictNumber
                        End If
                        sw.WriteLine("<!DOCTYPE html PUBLIC>")
                        sw.WriteLine("<html>")
                        sw.WriteLine("<body style=" + """margin:0;padding:0""" + ">")
                        ' Judge slots 1 to 3 each get their own table in the same file when a
                        ' judge number is set. Slot 0 is used above only as the marker that the
                        ' class has data.
                        For recordcount = 1 To UBound(bestteamstanding, 2)
                            If bestteamstanding(bestring, recordcount, sring).judgenumber = "" Then
                                Continue For
                            End If
                            sw.WriteLine("<TABLE border=" + """0""" + " width=" + """400""" + " cellspacing=" + """0""" + " cellpadding=" + """0""" + " table-layout: fixed >")
                            sw.WriteLine("<TR>" + "<TD COLSPAN=5 NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=3></TD></TR>")
                            sw.WriteLine("<TR>" + "<TD COLSPAN=5 NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=3></TD></TR>")
                            sw.WriteLine("<TR>" + "<TD COLSPAN=5 NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=3>")
                            sw.WriteLine("<B>" + "VALVOZO " + sdesc + " Championship - Speed CLass Report" + "</B></font></div></center></TR>")
                            sw.WriteLine("<TR>" + "<TD COLSPAN=5 NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=3>")
                            sw.WriteLine("<B>" + "" + "</B></font></div></center></TR>")
                            sw.WriteLine("<TR>" + "<TD COLSPAN=5 NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=3>")
                            sw.WriteLine("<B>" + "Division " + "&nbsp" + "&nbsp" + Trim(divisions(sring - 1)) + "&nbsp" + "&nbsp" + "&nbsp" + "&nbsp" + "Class " + CStr(reportclasses(bestring - 1).classnumber) + _
                                         "&nbsp" + "&nbsp" + reportclasses(bestring - 1).classname)
                            sw.WriteLine("</FONT></TD></TR>")
                            sw.WriteLine("<TR>" + "</TR>")
                            sw.WriteLine("<TR>" + "<TD COLSPAN=3 NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=3></TR>")
                            sw.WriteLine("<TR>" + "<TD HEIGHT=9 COLSPAN=10 VALIGN=TOP><HR></TD></TR>")
                            sw.WriteLine("<TR>" + "<TD width=" + """60""" + " NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=2>" + "<B>" + "Total Time" + "</B>" + "</FONT></TD>")
                            sw.WriteLine("<TD width=" + """60""" + " NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=2>" + "<B>" + "Run Time:" + "</B>" + "</FONT></TD>")
                            sw.WriteLine("<TD width=" + """20""" + " VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=2>" + "<B>" + "Penalty:" + "</B>" + "</FONT></TD>")
                            sw.WriteLine("<TD width=" + """60""" + " " + " VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=2>" + "<B>" + "Place:" + "</B>" + "</FONT></TD>")
                            sw.WriteLine("<TD width=" + """60""" + " NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=2>" + "<B>" + "Points" + "</B>" + "</FONT></TD>")
                            sw.WriteLine("<TD width=" + """60""" + " NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=2>" + "<B>" + "Rider #" + "</B>" + "</FONT></TD>")
                            sw.WriteLine("<TD width=" + """120""" + " NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=2>" + "<B>" + "RiderName" + "</B>" + "</FONT></TD>")
                            sw.WriteLine("<TD width=" + """120""" + " NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=2>" + "<B>" + "Team" + "</B>" + "</FONT></TD></tr>")

                            ' Writes 16 rows (0 to 15) per judge, blank or not, so entries from
                            ' index 16 up to maxaccumdentries are never shown.
                            For actual = 0 To 15
                                name = ""
                                teamname = ""

                                ' The name is found by scanning every rider for the number. With
                                ' no Exit For, the last match wins. An unmatched number leaves
                                ' name and team blank, because both were reset just above.
                                If bestteamstanding(bestring, recordcount, sring).RiderNumber(actual) <> "" Then
                                    For actual1 = 0 To UBound(allriders, 1)
                                        If allriders(actual1).ridernumber = bestteamstanding(bestring, recordcount, sring).RiderNumber(actual) Then
                                            name = allriders(actual1).firstname + " " + allriders(actual1).lastname
                                            ' getoneteam is called with the rider's team code.
                                            ' Only teamname is written to the row; drring,
                                            ' teamcode and divirider are not read afterwards.
                                            Call sqlcallsadmin.getoneteam(allriders(actual1).teamcode, teamname, drring, teamcode, divirider)
                                        End If
                                    Next
                                End If

                                sw.WriteLine("<tr>" + _
                                    "<TD width=" + """60""" + " NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=2>" + bestteamstanding(bestring, recordcount, sring).entrytotaltime(actual) + "</td>" + _
                                    "<TD width=" + """60""" + " NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=2>" + bestteamstanding(bestring, recordcount, sring).entrytime(actual) + "</td>" + _
                                    "<TD width=" + """20""" + " NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=2>" + bestteamstanding(bestring, recordcount, sring).entrypenalty(actual) + "</td>" + _
                                    "<TD width=" + """60""" + " NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=2>" + bestteamstanding(bestring, recordcount, sring).entryplace(actual) + "</td>" + _
                                    "<TD width=" + """60""" + " NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=2>" + bestteamstanding(bestring, recordcount, sring).entrypoints(actual) + "</td>" + _
                                    "<TD width=" + """60""" + "  NOWRAP  " + "VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=2>" + bestteamstanding(bestring, recordcount, sring).RiderNumber(actual) + "</td>" + _
                                    "<TD width=" + """120""" + "  NOWRAP  " + " VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=2>" + name + "</td>" + _
                                    "<TD width=" + """120""" + "  NOWRAP  " + " VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=2>" + teamname + "</td></tr>")
                            Next
                            sw.WriteLine("<TR>" + "</TR>" + "</table>")
                        Next

                        sw.WriteLine("</body>")
                        sw.WriteLine("</html>")
                        If sw IsNot Nothing Then
                            sw.Close()
                        End If
                    End If
                Next
            Next
        Else
            ' In single mode, checkedring is the division slot (1 to 4) and classnumber is the
            ' class slot, which reportclasses(classnumber - 1) describes.
            aridercount = checkedring
            classesitems = classnumber

            ' The same presence test as the batch branch. When it fails, no file is written and
            ' outfilename keeps the caller's value.
            If bestteamstanding(classesitems, 0, aridercount).MeetNumber <> "" And reportclasses(classesitems - 1).picname <> "" Then
                Dim picnameparts() As String = Split(UCase(reportclasses(classesitems - 1).picname), "FORM")
                Dim picnumberparts() As String = Split(picnameparts(1), ".BMP")

                sfilename = currentmeet.MeetNumber + "-" + Trim(divisions(aridercount - 1)) + "speedclass" + picnumberparts(0) + Format(Today, "yyyy-MM-dd")
                sfilename = myshowfolder + sfilename + ".htm"

                Dim sw As New System.IO.StreamWriter(sfilename)

                If InStr(currentmeet.TypeofMeet, "Junior") > 0 Then
                    sdesc = "Junior  " + currentmeet.DistrictNumber
                Else
                    sdesc = "Senior  " + currentmeet.DistrictNumber
                End If

                ' The path goes back to the caller only when a file is opened.
                outfilename = sfilename
                ' In this branch the page opening lines are written inside the judge loop, once
                ' for each judge slot that has a number.
                For recordcount = 1 To UBound(bestteamstanding, 2)
                    If bestteamstanding(classesitems, recordcount, aridercount).judgenumber = "" Then
                        Continue For
                    End If
                    sw.WriteLine("<!DOCTYPE html PUBLIC>")
                    sw.WriteLine("<html>")
                    sw.WriteLine("<body style=" + """margin:0;padding:0""" + ">")

                    sw.WriteLine("<TABLE border=" + """0""" + " width=" + """400""" + " cellspacing=" + """0""" + " cellpadding=" + """0""" + " table-layout: fixed >")
                    sw.WriteLine("<TR>" + "<TD COLSPAN=5 NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=3></TD></TR>")
                    sw.WriteLine("<TR>" + "<TD COLSPAN=5 NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=3></TD></TR>")
                    sw.WriteLine("<TR>" + "<TD COLSPAN=5 NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=3>")
                    sw.WriteLine("<B>" + "VALVOZO " + sdesc + " Championship - Speed CLass Report" + "</B></font></div></center></TR>")
                    sw.WriteLine("<TR>" + "<TD COLSPAN=5 NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=3>")
                    sw.WriteLine("<B>" + "" + "</B></font></div></center></TR>")
                    sw.WriteLine("<TR>" + "<TD COLSPAN=5 NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=3>")
                    sw.WriteLine("<B>" + "Division " + "&nbsp" + "&nbsp" + Trim(divisions(aridercount - 1)) + "&nbsp" + "&nbsp" + "&nbsp" + "&nbsp" + "Class " + CStr(reportclasses(classesitems - 1).classnumber) + _
                                     "&nbsp" + "&nbsp" + reportclasses(classesitems - 1).classname)
                    sw.WriteLine("</FONT></TD></TR>")
                    sw.WriteLine("<TR>" + "</TR>")
                    sw.WriteLine("<TR>" + "<TD COLSPAN=3 NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=3></TR>")
                    sw.WriteLine("<TR>" + "<TD HEIGHT=9 COLSPAN=10 VALIGN=TOP><HR></TD></TR>")
                    sw.WriteLine("<TR>" + "<TD width=" + """60""" + " NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=2>" + "<B>" + "Total Time" + "</B>" + "</FONT></TD>")
                    sw.WriteLine("<TD width=" + """60""" + " NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=2>" + "<B>" + "Run Time:" + "</B>" + "</FONT></TD>")
                    sw.WriteLine("<TD width=" + """20""" + " VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=2>" + "<B>" + "Penalty:" + "</B>" + "</FONT></TD>")
                    sw.WriteLine("<TD width=" + """60""" + " " + " VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=2>" + "<B>" + "Place:" + "</B>" + "</FONT></TD>")
                    sw.WriteLine("<TD width=" + """60""" + " NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=2>" + "<B>" + "Points" + "</B>" + "</FONT></TD>")
                    sw.WriteLine("<TD width=" + """60""" + " NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=2>" + "<B>" + "Rider #" + "</B>" + "</FONT></TD>")
                    sw.WriteLine("<TD width=" + """120""" + " NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=2>" + "<B>" + "RiderName" + "</B>" + "</FONT></TD>")
                    sw.WriteLine("<TD width=" + """120""" + " NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=2>" + "<B>" + "Team" + "</B>" + "</FONT></TD></tr>")


                    ' The same 16 rows per judge as the batch branch.
                    For actual = 0 To 15
                        name = ""
                        teamname = ""

                        If bestteamstanding(classesitems, recordcount, aridercount).RiderNumber(actual) <> "" Then
                            For actual1 = 0 To UBound(allriders, 1)
                                If allriders(actual1).ridernumber = bestteamstanding(classesitems, recordcount, aridercount).RiderNumber(actual) Then
                                    name = allriders(actual1).firstname + " " + allriders(actual1).lastname
                                    Call sqlcallsadmin.getoneteam(allriders(actual1).teamcode, teamname, drring, teamcode, divirider)
                                End If
                            Next
                        End If

                        sw.WriteLine("<tr>" + _
                                     "<TD width=" + """60""" + " NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=2>" + bestteamstanding(classesitems, recordcount, aridercount).entrytotaltime(actual) + "</td>" + _
                                     "<TD width=" + """60""" + " NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=2>" + bestteamstanding(classesitems, recordcount, aridercount).entrytime(actual) + "</td>" + _
                                     "<TD width=" + """20""" + " NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=2>" + bestteamstanding(classesitems, recordcount, aridercount).entrypenalty(actual) + "</td>" + _
                                     "<TD width=" + """60""" + " NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=2>" + bestteamstanding(classesitems, recordcount, aridercount).entryplace(actual) + "</td>" + _
                                     "<TD width=" + """60""" + " NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=2>" + bestteamstanding(classesitems, recordcount, aridercount).entrypoints(actual) + "</td>" + _
                                     "<TD width=" + """60""" + "  NOWRAP  " + "VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=2>" + bestteamstanding(classesitems, recordcount, aridercount).RiderNumber(actual) + "</td>" + _
                                     "<TD width=" + """120""" + "  NOWRAP  " + " VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=2>" + name + "</td>" + _
                                     "<TD width=" + """120""" + "  NOWRAP  " + " VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=2>" + teamname + "</td></tr>")
                    Next
                    sw.WriteLine("<TR>" + "</TR>")
                Next
                sw.WriteLine("</body>")
                sw.WriteLine("</html>")
                If sw IsNot Nothing Then
                    sw.Close()
                End If
            End If
        End If
        bestteamstanding = Nothing
    End Sub
    ''' <summary>
    ''' Writes non-speed class result pages, built like the speed routine. Batch mode covers
    ''' divisions 1 to 4 and class slots 1 to 14 for junior or 1 to 13 otherwise. Single mode writes
    ''' one class and division and returns the path in outfilename. Each judge table shows place,
    ''' points, rider number, name and team for 15 entry rows, and each file ends with a page-break
    ''' paragraph. File names use "Nonspeedclass" in place of "speedclass".
    ''' </summary>
    Sub createnonspeedreport(allriders() As meetrider, classnumber As Integer, checkedring As Integer, ByRef outfilename As String, typeofmatch As String)
        Dim divisions() As String = {"1", "2", "3", "4"}
        Dim drring As String = ""
        Dim sfilename As String
        Dim sdesc As String
        Dim aridercount As Integer
        Dim bestteamstanding(20, 2, 4) As scoring
        Dim classesitems As Integer
        Dim sring As Integer
        Dim myshowfolder As String
        Dim name As String = ""
        Dim teamcode As String = ""
        Dim teamname As String = ""
        Dim divirider As String = ""
        classesitems = 3
        Dim countercrap As Integer
        Dim km As Integer

        ' The judge dimension becomes 0 to 3 here, because classesitems still holds 3.
        ReDim bestteamstanding(20, classesitems, 4)

        ' Sizes each cell's entry arrays before getmeetpoints fills them, as in the other scoring
        ' routines.
        For km = 0 To UBound(bestteamstanding, 1)
            For countercrap = 0 To UBound(bestteamstanding, 2)
                For recordcount = 0 To UBound(bestteamstanding, 3)
                    ReDim bestteamstanding(km, countercrap, recordcount).RiderNumber(maxaccumdentries)
                    ReDim bestteamstanding(km, countercrap, recordcount).entrytied(maxaccumdentries)
                    ReDim bestteamstanding(km, countercrap, recordcount).entryplace(maxaccumdentries)
                    ReDim bestteamstanding(km, countercrap, recordcount).entrypoints(maxaccumdentries)
                    ReDim bestteamstanding(km, countercrap, recordcount).entrytime(maxaccumdentries)
                    ReDim bestteamstanding(km, countercrap, recordcount).entrypenalty(maxaccumdentries)
                    ReDim bestteamstanding(km, countercrap, recordcount).entrytotaltime(maxaccumdentries)
                Next
            Next
        Next
        Call schedulesqlcalls.getmeetpoints(bestteamstanding, currentmeet.MeetNumber)

        ' Junior pages take the junior classes' names, numbers and pictures, senior pages the senior ones.
        Dim reportclasses As Object = If(typeofmatch = "Junior", CObj(jclasses), CObj(sclasses))
        ' Besides choosing the folder, this sets classesitems to the number of class slots the
        ' batch loop visits: 14 for junior and 13 otherwise.
        If typeofmatch = "Junior" Then
            System.IO.Directory.CreateDirectory("forms/jrrpts")
            myshowfolder = "forms/jrrpts/"
            classesitems = 14
        Else
            System.IO.Directory.CreateDirectory("forms/srrpts")
            myshowfolder = "forms/srrpts/"
            classesitems = 13
        End If

        If classnumber = -1 And checkedring = -1 Then
            For sring = 1 To UBound(divisions, 1) + 1
                ' Class slots start at 1, and slot n is described by reportclasses(n - 1), the
                ' same pairing as in the speed routine.
                For bestring = 1 To classesitems
                    If bestteamstanding(bestring, 0, sring).MeetNumber <> "" And reportclasses(bestring - 1).picname <> "" Then
                        'create all class for this division and this meet
                        Dim picnameparts() As String = Split(UCase(reportclasses(bestring - 1).picname), "FORM")
                        Dim picnumberparts() As String = Split(picnameparts(1), ".BMP")

                        ' The naming matches the speed pages with "Nonspeedclass" in the middle,
                        ' for example "M3-1Nonspeedclass4", followed by today's date and ".htm".
                        sfilename = currentmeet.MeetNumber + "-" + Trim(divisions(sring - 1)) + "Nonspeedclass" + picnumberparts(0) + Format(Today, "yyyy-MM-dd")
                        sfilename = myshowfolder + sfilename + ".htm"

                        Dim sw As New System.IO.StreamWriter(sfilename)

                        If InStr(currentmeet.TypeofMeet, "Junior") > 0 Then
                            sdesc = "Junior  " + currentmeet.DistrictNumber
                        Else
                            sdesc = "Senior  " + currentmeet.DistrictNumber
                        End If

                        ' Each judge slot from 1 to 3 that has a judge number adds a table. Slot 0
                        ' only marks that the class has data.
                        For recordcount = 1 To UBound(bestteamstanding, 2)
                            If bestteamstanding(bestring, recordcount, sring).judgenumber = "" Then
                                Continue For
                            End If
                            sw.WriteLine("<!DOCTYPE html PUBLIC>")
                            sw.WriteLine("<html>")
                            sw.WriteLine("<body style=" + """margin:0;padding:0""" + ">")

                            sw.WriteLine("<TABLE border=" + """0""" + " width=" + """400""" + " cellspacing=" + """0""" + " cellpadding=" + """0""" + " table-layout: fixed >")
                            sw.WriteLine("<TR>" + "<TD COLSPAN=5 NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=3></TD></TR>")
                            sw.WriteLine("<TR>" + "<TD COLSPAN=5 NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=3></TD></TR>")
                            sw.WriteLine("<TR>" + "<TD COLSPAN=5 NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=3>")
                            ' The title text is the same as on the speed pages.
                            sw.WriteLine("<B>" + "VALVOZO " + sdesc + " Championship - Speed CLass Report" + "</B></font></div></center></TR>")
                            sw.WriteLine("<TR>" + "<TD COLSPAN=5 NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=3>")
                            sw.WriteLine("<B>" + "" + "</B></font></div></center></TR>")
                            sw.WriteLine("<TR>" + "<TD COLSPAN=5 NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=3>")
                            sw.WriteLine("<B>" + "Division " + "&nbsp" + "&nbsp" + Trim(divisions(sring - 1)) + "&nbsp" + "&nbsp" + "&nbsp" + "&nbsp" + "Class " + CStr(reportclasses(bestring - 1).classnumber) + _
                                            "&nbsp" + "&nbsp" + reportclasses(bestring - 1).classname)
                            sw.WriteLine("</FONT></TD></TR>")
                            sw.WriteLine("<TR>" + "</TR>")
                            sw.WriteLine("<TR>" + "<TD COLSPAN=3 NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=3></TR>")
                            sw.WriteLine("<TR>" + "<TD HEIGHT=9 COLSPAN=10 VALIGN=TOP><HR></TD></TR>")

                            sw.WriteLine("<TD width=" + """60""" + " " + " VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=2>" + "<B>" + "Place:" + "</B>" + "</FONT></TD>")
                            sw.WriteLine("<TD width=" + """60""" + " NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=2>" + "<B>" + "Points" + "</B>" + "</FONT></TD>")
                            sw.WriteLine("<TD width=" + """60""" + " NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=2>" + "<B>" + "Rider #" + "</B>" + "</FONT></TD>")
                            sw.WriteLine("<TD width=" + """120""" + " NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=2>" + "<B>" + "RiderName" + "</B>" + "</FONT></TD>")
                            sw.WriteLine("<TD width=" + """120""" + " NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=2>" + "<B>" + "Team" + "</B>" + "</FONT></TD></tr>")

                            ' Writes 15 rows (0 to 14) per judge, one fewer than the speed pages.
                            For actual = 0 To 14
                                name = ""
                                teamname = ""

                                If bestteamstanding(bestring, recordcount, sring).RiderNumber(actual) <> "" Then
                                    For actual1 = 0 To UBound(allriders, 1)
                                        If allriders(actual1).ridernumber = bestteamstanding(bestring, recordcount, sring).RiderNumber(actual) Then
                                            name = allriders(actual1).firstname + " " + allriders(actual1).lastname
                                            Call sqlcallsadmin.getoneteam(allriders(actual1).teamcode, teamname, drring, teamcode, divirider)
                                        End If
                                    Next
                                End If

                                sw.WriteLine("</td>" + _
                                            "<TD width=" + """60""" + " NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=2>" + bestteamstanding(bestring, recordcount, sring).entryplace(actual) + "</td>" + _
                                            "<TD width=" + """60""" + " NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=2>" + bestteamstanding(bestring, recordcount, sring).entrypoints(actual) + "</td>" + _
                                            "<TD width=" + """60""" + "  NOWRAP  " + "VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=2>" + bestteamstanding(bestring, recordcount, sring).RiderNumber(actual) + "</td>" + _
                                            "<TD width=" + """120""" + "  NOWRAP  " + " VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=2>" + name + "</td>" + _
                                            "<TD width=" + """120""" + "  NOWRAP  " + " VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=2>" + teamname + "</td></tr>")
                            Next
                            sw.WriteLine("<TR>" + "</TR>")
                        Next

                        ' The paragraph's page-break-after style starts a new printed page after
                        ' this class's tables.
                        sw.WriteLine("<P style=" + """page-break-after: always""" + "> </p></table>")
                        sw.WriteLine("</body>")
                        sw.WriteLine("</html>")
                        If sw IsNot Nothing Then
                            sw.Close()
                        End If
                    End If
                Next
            Next
        Else
            aridercount = checkedring
            ' km was a loop variable above and now holds the chosen class slot.
            km = classnumber

            If bestteamstanding(km, 0, aridercount).MeetNumber <> "" And reportclasses(km - 1).picname <> "" Then
                Dim picnameparts() As String = Split(UCase(reportclasses(km - 1).picname), "FORM")
                Dim picnumberparts() As String = Split(picnameparts(1), ".BMP")

                If typeofmatch = "Junior" Then
                    System.IO.Directory.CreateDirectory("forms/jrrpts")
                    myshowfolder = "forms/jrrpts/"
                    classesitems = 14
                Else
                    System.IO.Directory.CreateDirectory("forms/srrpts")
                    myshowfolder = "forms/srrpts/"
                    classesitems = 13
                End If

                sfilename = currentmeet.MeetNumber + "-" + Trim(divisions(aridercount - 1)) + "Nonspeedclass" + picnumberparts(0) + Format(Today, "yyyy-MM-dd")
                sfilename = myshowfolder + sfilename + ".htm"
                ' The path goes back to the caller as soon as the file name is built, before the
                ' content is written.
                outfilename = sfilename
                Dim sw As New System.IO.StreamWriter(sfilename)

                If InStr(currentmeet.TypeofMeet, "Junior") > 0 Then
                    sdesc = "Junior  " + currentmeet.DistrictNumber
                Else
                    sdesc = "Senior  " + currentmeet.DistrictNumber
                End If

                For recordcount = 1 To UBound(bestteamstanding, 2)
                    If bestteamstanding(km, recordcount, aridercount).judgenumber = "" Then
                        Continue For
                    End If
                    sw.WriteLine("<!DOCTYPE html PUBLIC>")
                    sw.WriteLine("<html>")
                    sw.WriteLine("<body style=" + """margin:0;padding:0""" + ">")

                    sw.WriteLine("<TABLE border=" + """0""" + " width=" + """400""" + " cellspacing=" + """0""" + " cellpadding=" + """0""" + " table-layout: fixed >")
                    sw.WriteLine("<TR>" + "<TD COLSPAN=5 NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=3></TD></TR>")
                    sw.WriteLine("<TR>" + "<TD COLSPAN=5 NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=3></TD></TR>")
                    sw.WriteLine("<TR>" + "<TD COLSPAN=5 NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=3>")
                    sw.WriteLine("<B>" + "VALVOZO " + sdesc + " Championship - Speed CLass Report" + "</B></font></div></center></TR>")
                    sw.WriteLine("<TR>" + "<TD COLSPAN=5 NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=3>")
                    sw.WriteLine("<B>" + "" + "</B></font></div></center></TR>")
                    sw.WriteLine("<TR>" + "<TD COLSPAN=5 NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=3>")
                    sw.WriteLine("<B>" + "Division " + "&nbsp" + "&nbsp" + Trim(divisions(aridercount - 1)) + "&nbsp" + "&nbsp" + "&nbsp" + "&nbsp" + "Class " + CStr(reportclasses(km - 1).classnumber) + _
                                            "&nbsp" + "&nbsp" + reportclasses(km - 1).classname)
                    sw.WriteLine("</FONT></TD></TR>")
                    sw.WriteLine("<TR>" + "</TR>")
                    sw.WriteLine("<TR>" + "<TD COLSPAN=3 NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=3></TR>")
                    sw.WriteLine("<TR>" + "<TD HEIGHT=9 COLSPAN=10 VALIGN=TOP><HR></TD></TR>")

                    sw.WriteLine("<TD width=" + """60""" + " " + " VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=2>" + "<B>" + "Place:" + "</B>" + "</FONT></TD>")
                    sw.WriteLine("<TD width=" + """60""" + " NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=2>" + "<B>" + "Points" + "</B>" + "</FONT></TD>")
                    sw.WriteLine("<TD width=" + """60""" + " NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=2>" + "<B>" + "Rider #" + "</B>" + "</FONT></TD>")
                    sw.WriteLine("<TD width=" + """120""" + " NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=2>" + "<B>" + "RiderName" + "</B>" + "</FONT></TD>")
                    sw.WriteLine("<TD width=" + """120""" + " NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=2>" + "<B>" + "Team" + "</B>" + "</FONT></TD></tr>")

                    For actual = 0 To 14
                        name = ""
                        teamname = ""

                        If bestteamstanding(km, recordcount, aridercount).RiderNumber(actual) <> "" Then
                            For actual1 = 0 To UBound(allriders, 1)
                                If allriders(actual1).ridernumber = bestteamstanding(km, recordcount, aridercount).RiderNumber(actual) Then
                                    name = allriders(actual1).firstname + " " + allriders(actual1).lastname
                                    Call sqlcallsadmin.getoneteam(allriders(actual1).teamcode, teamname, drring, teamcode, divirider)
                                End If
                            Next
                        End If

                        sw.WriteLine("</td>" + _
                                    "<TD width=" + """60""" + " NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=2>" + bestteamstanding(km, recordcount, aridercount).entryplace(actual) + "</td>" + _
                                    "<TD width=" + """60""" + " NOWRAP VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=2>" + bestteamstanding(km, recordcount, aridercount).entrypoints(actual) + "</td>" + _
                                    "<TD width=" + """60""" + "  NOWRAP  " + "VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=2>" + bestteamstanding(km, recordcount, aridercount).RiderNumber(actual) + "</td>" + _
                                    "<TD width=" + """120""" + "  NOWRAP  " + " VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=2>" + name + "</td>" + _
                                    "<TD width=" + """120""" + "  NOWRAP  " + " VALIGN=TOP><FONT FACE=" + """Arial""" + " SIZE=2>" + teamname + "</td></tr>")

                    Next

                    sw.WriteLine("<TR>" + "</TR>")
                Next

                sw.WriteLine("<P style=" + """page-break-after: always""" + "> </p></table>")
                sw.WriteLine("</body>")
                sw.WriteLine("</html>")
                If sw IsNot Nothing Then
                    sw.Close()
                End If
            End If
        End If
        bestteamstanding = Nothing
    End Sub
End Module
