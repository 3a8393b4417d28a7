' Shared helpers for a riding meet program: in-place bubble sorts over parallel arrays, random
' ordering, list and combo box setup, local address lookup, report archiving, and saving riders
' marked not available. Two matching regions, junior and senior, build per-team and per-rider
' entry limits and check every click on a rider grid against them. The availability builders fill
' the team tables from the meet's teams and riders, the slot division routine turns division and
' rider count into each rider's cap, and the class loaders label the grid columns. On each click a
' cell is toggled, the rider's cap is checked, then the class and team caps, and the cell is
' reverted with a message when any is exceeded. Column positions come from the shared jglobals and
' sglobals objects, while slot figures live in arrays on the two multi-ring forms.
Imports System.Data.SqlTypes
Imports System.IO
Imports System.Net
Imports System.Windows.Forms
Imports System.Xml.Serialization
Imports VB = Microsoft.VisualBasic
Imports System.IO.Compression
Module utilities
    ''' <summary>
    ''' One shared instance holding the junior grid's column positions (team code, slot count, team
    ''' slot maximum and the individual class columns), read by the junior grid routines below
    ''' instead of fixed numbers.
    ''' </summary>
    Public jglobals As New jclassglobals
    ''' <summary>
    ''' Senior counterpart of jglobals; the senior routines read their column positions from it, so
    ''' the two grids can place their columns differently.
    ''' </summary>
    Public sglobals As New sclassglobals
    ''' <summary>
    ''' Sorts each class's riders by ridertotal, highest first as numbers, moving ridernumber along
    ''' with each total so the pairs stay matched.
    ''' </summary>
    Public Sub BubbleSortendofseason(ByRef individualclasses() As Districtglobals.individclass)

        ' Visual Basic names ignore case, so lngIndex here and LngIndex in the loop are the same
        ' variable; the UBound starting value is replaced as soon as the inner For begins.
        Dim lngIndex As Integer = UBound(individualclasses)
        ' Flag means a swap happened in the last pass; passes repeat until one completes with no
        ' swap, at which point that class is in order.
        Dim Flag = True
        Dim holdLongKey As String, holdnumber As String
        Dim I As Integer = 1

        ' Each class is sorted on its own; ridernumber needs at least as many entries as
        ' ridertotal, because every swap writes both arrays at the same positions.
        For I = 0 To UBound(individualclasses)
            Do While Flag = True
                Flag = False
                For LngIndex = 0 To UBound(individualclasses(I).ridertotal) - 1
                    ' A blank next total is never swapped forward, so blanks already at the end of
                    ' the list stay there; a blank earlier in the list counts as 0 when it is the
                    ' left side of a comparison.
                    If individualclasses(I).ridertotal(LngIndex + 1) <> "" Then
                        ' Val compares the totals as numbers, not text: with "5" and "12", text
                        ' order would keep "5" first, but 5 < 12 moves "12" ahead. Trace for
                        ' totals 5, 12, blank: the first pass swaps to 12, 5, blank and skips the
                        ' blank; the second pass makes no swap and ends the loop.
                        If Val(individualclasses(I).ridertotal(LngIndex)) < Val(individualclasses(I).ridertotal(LngIndex + 1)) Then
                            ' The pair at the next position is held while both arrays are swapped,
                            ' keeping each rider number beside its own total.
                            holdLongKey = individualclasses(I).ridernumber(LngIndex + 1)
                            holdnumber = individualclasses(I).ridertotal(LngIndex + 1)
                            individualclasses(I).ridernumber(LngIndex + 1) = individualclasses(I).ridernumber(LngIndex)
                            individualclasses(I).ridertotal(LngIndex + 1) = individualclasses(I).ridertotal(LngIndex)
                            individualclasses(I).ridernumber(LngIndex) = holdLongKey
                            individualclasses(I).ridertotal(LngIndex) = holdnumber
                            Flag = True
                        End If
                    End If
                Next
            Loop
            ' Flag was left False by the finished sort, so it is set back to True before the next
            ' class, or that class's Do While would never run.
            Flag = True
        Next


    End Sub
    ''' <summary>
    ''' Sorts listofkeys into ascending order in place with repeated bubble passes, stopping when a
    ''' full pass makes no swap; an array of one entry makes no comparisons.
    ''' </summary>
    Public Sub BubbleSortplace(ByRef listofkeys() As String)

        Dim lngIndex As Integer
        Dim Flag = True
        ' Each key that moves left passes through this Integer, so keys must be numeric text, and
        ' such a key is written back in its plain numeric form.
        Dim holdLongKey As Integer
        While Flag = True
            Flag = False
            For LngIndex = 0 To UBound(listofkeys) - 1
                ' The > here compares strings, so order is by character, not value: "10" sorts
                ' ahead of "9" because "1" comes before "9".
                If listofkeys(LngIndex) > listofkeys(LngIndex + 1) Then
                    holdLongKey = listofkeys(LngIndex + 1)
                    listofkeys(LngIndex + 1) = listofkeys(LngIndex)
                    listofkeys(LngIndex) = holdLongKey
                    Flag = True
                End If
            Next
        End While
    End Sub
    ''' <summary>
    ''' Sorts ListofNumber ascending and applies every swap to listofkeys too, so each key stays
    ''' beside its number; listofkeys needs at least as many entries as ListofNumber. Trace for
    ''' numbers 3, 1, 2 with keys 7, 8, 9: pass one gives 1, 2, 3 with keys 8, 9, 7, and pass two
    ''' finds no swap and stops.
    ''' </summary>
    Public Sub BubbleSortNumber(ByRef ListofNumber() As Double, ByRef listofkeys() As Integer)

        Dim lngIndex As Integer
        Dim flag = True
        Dim HoldNumber As Double
        Dim holdLongKey As Integer
        While (flag = True)
            flag = False
            For lngIndex = 0 To UBound(ListofNumber) - 1

                ' Strict > leaves equal numbers where they are, so ties keep their original key
                ' order.
                If ListofNumber(lngIndex) > ListofNumber(lngIndex + 1) Then
                    HoldNumber = ListofNumber(lngIndex + 1)
                    ListofNumber(lngIndex + 1) = ListofNumber(lngIndex)
                    ListofNumber(lngIndex) = HoldNumber
                    holdLongKey = listofkeys(lngIndex + 1)
                    listofkeys(lngIndex + 1) = listofkeys(lngIndex)
                    listofkeys(lngIndex) = holdLongKey
                    flag = True
                End If
            Next lngIndex
        End While
    End Sub
    ''' <summary>
    ''' Fills randnumbers(0) to randnumbers(Max - 1) with the numbers 1 to Max in random order, each
    ''' once. randnumbers needs at least Max + 1 entries, since the duplicate check reads index Max,
    ''' and must start with none of 1 to Max in it, or a draw can never settle.
    ''' </summary>
    Public Sub GetRandom(ByVal Min As Integer, ByVal Max As Integer, ByRef randnumbers() As Integer)
        Dim rand As Integer = 0
        Dim I As Integer = 0
        Dim j As Integer = 0
        For I = 0 To Max - 1
redo:
            ' Randomize with no argument reseeds from the system timer before each draw.
            Randomize()
            ' Rnd returns a value from 0 up to but not including 1, so Max * Rnd() + 1 lies in [1,
            ' Max + 1) and Int gives a whole number from 1 to Max; for Max = 4 a draw of 0.6 gives
            ' Int(3.4) = 3.
            rand = Int((Max * Rnd()) + 1)
            ' The candidate is checked against every slot, including ones not yet filled in this
            ' call; a match sends control back to draw again, so later positions need more redraws
            ' as fewer unused numbers remain.
            For j = 0 To Max
                If rand = randnumbers(j) Then
                    GoTo redo
                End If
            Next
            randnumbers(I) = rand
        Next
    End Sub
    ''' <summary>
    ''' Selects the first item of classlst whose text starts with classring, ignoring case, and
    ''' falls back to the first item when none does; the list must hold at least one item for either
    ''' branch.
    ''' </summary>
    Public Sub findlist(ByRef classlst As ListBox, ByVal classring As String)
        Dim index As Integer

        index = classlst.FindString(classring)

        ' Determine whether the text was found in Listbox.
        If index = -1 Then
            classlst.SetSelected(0, True)
        Else
            classlst.SetSelected(index, True)
            ' Selects the text in the listbox.
        End If

    End Sub
    ''' <summary>
    ''' Writes the IP address of the first network interface reporting Up into ipaddress; on any
    ''' failure, including no interface being up, the exception is swallowed and ipaddress keeps the
    ''' value passed in.
    ''' </summary>
    Public Sub IPAddresses(ByRef ipaddress As String)
        Dim ipinterface As System.Net.NetworkInformation.NetworkInterface
        Dim aNetworkInterface As System.Net.NetworkInformation.NetworkInterface()
        Dim ipinterfaceproperties As System.Net.NetworkInformation.IPInterfaceProperties
        Dim dnssuffix As String
        Dim unicastCollection As System.Net.NetworkInformation.UnicastIPAddressInformationCollection
        Dim gatewaycollection As System.Net.NetworkInformation.GatewayIPAddressInformationCollection
        Dim J As Integer
        Try
            ipinterface = Nothing
            aNetworkInterface = System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
            ' Interfaces are taken in the order GetAllNetworkInterfaces returns them, and the
            ' first one that is Up is used whatever kind of adapter it is.
            For J = 0 To UBound(aNetworkInterface)
                If aNetworkInterface(J).OperationalStatus = Net.NetworkInformation.OperationalStatus.Up Then
                    ipinterface = aNetworkInterface(J)
                    Exit For
                End If
            Next
            ' When no interface is Up, ipinterface is still Nothing here and this call throws,
            ' which the Catch below absorbs.
            ipinterfaceproperties = ipinterface.GetIPProperties()
            dnssuffix = ipinterfaceproperties.DnsSuffix.ToString()
            unicastCollection = ipinterfaceproperties.UnicastAddresses
            For Each anIP As System.Net.NetworkInformation.UnicastIPAddressInformation In unicastCollection
                If anIP.IPv4Mask.ToString = "0.0.0.0" Then
                Else
                    ipaddress = anIP.Address.ToString
                End If

            Next
            gatewaycollection = ipinterfaceproperties.GatewayAddresses
            For Each anGateway As System.Net.NetworkInformation.GatewayIPAddressInformation In gatewaycollection

            Next
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Empties both grids and the partner list and hides the list; only rows are cleared, so column
    ''' layout and headers stay as they were.
    ''' </summary>
    Public Sub initialall(ByRef ridergridview As DataGridView, ByRef teamgridview As DataGridView, ByRef Partnerlst As ListBox)
        'Initialize stuff if it is changing meet or showing riders who are not available or ?
        ridergridview.Rows.Clear()
        ridergridview.ClearSelection()
        ridergridview.Refresh()
        teamgridview.Rows.Clear()
        teamgridview.ClearSelection()
        teamgridview.Refresh()
        Partnerlst.Refresh()
        Partnerlst.ClearSelected()
        Partnerlst.Items.Clear()
        Partnerlst.Visible = False

    End Sub
    ''' <summary>
    ''' Zips the whole forms folder into ReportsArchive under a name built from meet type, number
    ''' and date, then deletes the files held in each direct subfolder of forms. Both folder paths
    ''' are relative, so they resolve against the process's current directory.
    ''' </summary>
    Public Sub saveoffreports(ByVal holdmeettype As String, ByVal holdmeetnumber As String, ByVal holdmeetdate As String)
        Dim Folder As String
        Dim folderEntries() As String
        Dim fileEntries() As String
        Dim subdirectory As String, fileentry As String
        Dim filename As String
        Dim n As Integer = 0
        Dim yes As Boolean = False
        ' CreateDirectory does nothing when the folder already exists, so calling it every time is
        ' harmless.
        Directory.CreateDirectory("ReportsArchive")
        ' Slashes in the date would be read as folder separators in the zip name, so they become
        ' hyphens.
        holdmeetdate = Replace(holdmeetdate, "/", "-")
        Folder = "forms"
        ' Example: meet type J and number 3 give ReportsArchive\J3-<date>.zip, in the folder
        ' created above.
        filename = "ReportsArchive\" & holdmeettype & holdmeetnumber & "-" & holdmeetdate & ".zip"
        ' ZipFile.CreateFromDirectory throws if the target file exists, so a free name is found
        ' first by adding -1, -2 and so on before .zip until one is unused.
        yes = File.Exists(filename)
        If yes = True Then
            n = 1
            While yes
                filename = "ReportsArchive\" & holdmeettype & holdmeetnumber & "-" & holdmeetdate & "-" & n & ".zip"
                yes = File.Exists(filename)
                n = n + 1
            End While
        End If

        ' The archive takes forms with all its subfolders before anything is deleted, so if
        ' zipping throws, the deletion below never runs and the reports stay in place.
        ZipFile.CreateFromDirectory(Folder, filename)
        ' Only files one level down are deleted: files lying directly in forms, files in deeper
        ' folders, and the subfolders themselves are kept.
        folderEntries = Directory.GetDirectories(Folder)
        For Each subdirectory In folderEntries
            fileEntries = Directory.GetFiles(subdirectory)
            For Each fileentry In fileEntries
                File.Delete(fileentry)
            Next fileentry
        Next subdirectory

    End Sub
    ''' <summary>
    ''' Gives a meetrider a blank start: output is reset to its default value, then classes and
    ''' classring are sized to indices 0 to 25, 26 entries each.
    ''' </summary>
    Public Sub initoutput(ByRef output As Districtglobals.meetrider)
        output = Nothing
        ReDim output.classes(25)
        ReDim output.classring(25)
    End Sub
    ''' <summary>
    ''' Opens the add dialog only when the persons table has more entries than the meet riders
    ''' table, an empty meet included. Equal or lower counts do nothing.
    ''' </summary>
    Public Sub getcountsforriders(ByVal TypeofMeet As String, ByVal meetname As String)

        Dim numberinmeetridertable As Integer = 0, numberintblperson As Integer = 0

        ' Both counts come back through ByRef arguments; each starts at 0, so a count left unset
        ' compares as zero.
        Call sqlcallsadmin.gettblmeetriderscount(meetname, numberinmeetridertable)
        Call sqlcallsadmin.gettblpersonscount(TypeofMeet, numberintblperson)
        If numberintblperson > numberinmeetridertable Then
            ' ShowDialog is modal, so this method returns only after the add dialog closes.
            Addmeetrider.ShowDialog()
        ElseIf numberintblperson < numberinmeetridertable Then
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Saves each rider of MeetRiders marked not available ("X"), with no classes, for both
    ''' multi-ring screens' Update.
    ''' </summary>
    Public Sub updatenotavailable(ByVal eventtype As String)
        Dim mycount As Integer
        ' One record is reused for every unavailable rider; initoutput wipes it first so nothing
        ' from the previous rider carries over.
        Dim rider As New meetrider
        For mycount = 0 To UBound(MeetRiders)
            If MeetRiders(mycount).notavailable = "X" Then
                initoutput(rider)
                rider.meet = MeetRiders(mycount).meet
                rider.meetdate = MeetRiders(mycount).meetdate
                ' The pairing position is blanked and numberevents set to 0, and since initoutput
                ' left classes and classring newly sized and empty, the saved record carries no
                ' class entries.
                rider.pairingposition = ""
                rider.ridernumber = MeetRiders(mycount).ridernumber
                rider.grade = MeetRiders(mycount).grade
                rider.teamcode = MeetRiders(mycount).teamcode
                rider.notavailable = MeetRiders(mycount).notavailable
                rider.teamdivision = MeetRiders(mycount).teamdivision
                rider.teamname = MeetRiders(mycount).teamname
                rider.lastname = MeetRiders(mycount).lastname
                rider.firstname = MeetRiders(mycount).firstname
                rider.eventtype = eventtype
                rider.numberevents = 0
                delemeetrider(rider)
                insertmeetrider(rider)
            End If
        Next
    End Sub
#Region "JuniorMultiDivisionMultiRing"
    'Subroutines and functions for Junior Multi-division and Multi-ring
    Public Sub getjteamslots(ByVal teamcode As String, ByVal MeetRiders() As Districtglobals.meetrider, ByRef teamentryslots() As jclassglobals.teamentrys, ByRef slotcount As Integer)
        ' Counts a team's entries and takes them off its per-class availability: every "X" in
        ' classes(1) to classes(19) of that team's riders lowers teamslotsavail(K - 1) by one and
        ' adds one to slotcount. A rider marked in classes(1) and classes(5) lowers slots 0 and 4
        ' and adds 2.
        slotcount = 0
        Dim I As Integer, j As Integer
        ' The team must already be listed in teamentryslots; the loop stops on the first match and
        ' j keeps pointing at it.
        For j = 0 To UBound(teamentryslots)
            If teamentryslots(j).teamcode = teamcode Then Exit For
        Next
        For I = 0 To UBound(MeetRiders)
            If MeetRiders(I).teamcode <> teamcode Then Continue For
            For K As Integer = 1 To 19
                Dim classring As String = MeetRiders(I).classes(K)
                If classring = "X" Then
                    teamentryslots(j).teamslotsavail(K - 1) -= 1
                    slotcount += 1

                End If
            Next

        Next
    End Sub

    ''' <summary>
    ''' Sets each team's per-rider cap, ridermaxslots, from its division and how many riders it has
    ''' available; with more riders the cap generally falls. For example a B team with 5 available
    ''' riders gets 12, a C team with 3 gets 11, and a D team with 4 falls to Case Else and gets 8.
    ''' </summary>
    Public Sub createjslotsdivision(ByRef ridersavail() As jclassglobals.teamavailable)
        Dim maxslots As Integer
        For I As Integer = 0 To UBound(ridersavail)
            ' Upper and lower case division letters are treated alike here, unlike the team
            ' maximum in createjavailablity, which matches upper case only.
            Select Case ridersavail(I).teamdivision
                Case "A", "a"
                    ' CInt turns ridersavailable into a whole number for the match; zero riders,
                    ' or more than the listed counts, land in Case Else and get 8.
                    Select Case CInt(ridersavail(I).ridersavailable)
                        Case 1
                            maxslots = 16
                        Case 2
                            maxslots = 17
                        Case 3
                            maxslots = 17
                        Case 4
                            maxslots = 17
                        Case 5
                            maxslots = 16
                        Case 6
                            maxslots = 14
                        Case 7
                            maxslots = 12
                        Case 8
                            maxslots = 11
                        Case Else
                            maxslots = 8
                    End Select

                Case "B", "b"
                    Select Case CInt(ridersavail(I).ridersavailable)
                        Case 1
                            maxslots = 16
                        Case 2
                            maxslots = 17
                        Case 3
                            maxslots = 17
                        Case 4
                            maxslots = 14
                        Case 5
                            maxslots = 12
                        Case 6
                            maxslots = 11
                        Case Else
                            maxslots = 8
                    End Select
                Case "C", "c"
                    Select Case CInt(ridersavail(I).ridersavailable)
                        Case 1
                            maxslots = 16
                        Case 2
                            maxslots = 15
                        Case 3
                            maxslots = 11
                        Case Else
                            maxslots = 8
                    End Select
                Case "D", "d"
                    Select Case CInt(ridersavail(I).ridersavailable)
                        Case 1
                            maxslots = 16
                        Case 2
                            maxslots = 11
                        Case Else
                            maxslots = 8
                    End Select
            End Select
            ridersavail(I).ridermaxslots = maxslots
        Next
    End Sub
    ''' <summary>
    ''' Counts the "X" marks in the rider's classes from index 1 up, leaving index 0 out, and hands
    ''' the count back through calcslots as text; the function returns True in every case, so
    ''' callers get the count only from calcslots.
    ''' </summary>
    Public Function getjslotsavailable(ByVal teamavail As jclassglobals.teamavailable, ByRef calcslots As String, ByVal meetriders As Districtglobals.meetrider) As Boolean
        Dim numberslots As Integer = 0
        Dim classindex As Integer
        For classindex = 1 To UBound(meetriders.classes)
            If meetriders.classes(classindex) = "X" Then
                numberslots += 1
            End If

        Next
        calcslots = numberslots
        Return True
    End Function
    Public Sub getjslotcolumntotals(ByVal ridergridview As DataGridView, ByRef teamentryslots() As jclassglobals.teamentrys, ByRef numberused As Integer, ByVal currentriderteam As Integer, _
                                  ByRef teamgridview As DataGridView, ByVal currentteamrowindex As Integer)
        ' numberused is reset so it counts only the marks found in this call.
        numberused = 0
        Dim teamindex As Integer, I As Integer, column As Integer
        ' teamindex ends on the last matching entry and stays 0, the first team, when none
        ' matches. The compare puts a team code against an Integer, so codes are compared as
        ' numbers and need to be numeric text.
        For I = 0 To UBound(teamentryslots)
            If teamentryslots(I).teamcode = currentriderteam Then
                teamindex = I
            End If
        Next
        For I = 0 To ridergridview.Rows.Count - 1
            ' Rows with an empty first cell are skipped; every "X" in class columns 2 to 19 of
            ' this team's rows lowers teamslotsavail(column - 2), so column 2 maps to slot 0.
            ' calculatejteamslots refreshes the array just before calling, so for each class with
            ' a nonzero limit the subtraction starts from that limit.
            If ridergridview.Rows(I).Cells(0).Value <> "" And ridergridview.Rows(I).Cells(jglobals.riderteamcol).Value = currentriderteam Then
                For column = 2 To 19
                    If ridergridview.Rows(I).Cells(column).Value = "X" Then
                        teamentryslots(teamindex).teamslotsavail(column - 2) -= 1
                        numberused += 1
                    End If
                Next
            End If
        Next

        teamgridview.Rows(currentteamrowindex).Cells(column).Value = teamentryslots(teamindex).teamslotsavail(column - 2)
    End Sub
    ''' <summary>
    ''' Builds the junior team tables for a meet: teamavail is recreated with 31 entries, each
    ''' listed team gets an entry there and in teamentryslots with its division maximum, available
    ''' riders are counted per team, class limits are copied in, and each team's ring is settled
    ''' against its riders' rings.
    ''' </summary>
    Public Sub createjavailablity(ByRef meetteams() As Districtglobals.team, meetriders() As Districtglobals.meetrider, _
                                 ByRef teamavail() As jclassglobals.teamavailable, ByRef teamentryslots() As jclassglobals.teamentrys, jclasses() As Districtglobals.juniorclass)
        ' ReDim without Preserve discards earlier contents, so rider counts start from zero on
        ' every call; teams beyond 31 find no free entry and get none.
        ReDim teamavail(30)
        Dim teams As Integer, teamavailablity As Integer, teamslots As Integer
        For teams = 0 To UBound(meetteams)
            If meetteams(teams).teamcode = "" Then Continue For
            For teamavailablity = 0 To UBound(teamavail)
                ' A free entry is one whose code is Nothing, as after the ReDim, or blank; the
                ' team takes the first free entry.
                If (teamavail(teamavailablity).teamcode) Is Nothing Or teamavail(teamavailablity).teamcode = "" Then
                    teamavail(teamavailablity).teamcode = meetteams(teams).teamcode
                    teamavail(teamavailablity).teamdivision = meetteams(teams).teamdivision
                    ' The team maximum is 63 for division A, 42 for B, 24 for C and 16 for D; any
                    ' other division, including a lower case letter, leaves 0.
                    Select Case teamavail(teamavailablity).teamdivision
                        Case "A"
                            teamavail(teamavailablity).teammaxslots = 63
                        Case "B"
                            teamavail(teamavailablity).teammaxslots = 42
                        Case "C"
                            teamavail(teamavailablity).teammaxslots = 24
                        Case "D"
                            teamavail(teamavailablity).teammaxslots = 16
                    End Select

                    Exit For
                End If
            Next
            ' teamentryslots is not cleared first, so the team goes into the first free entry
            ' after any codes already present.
            For teamslots = 0 To UBound(teamentryslots)
                If (teamentryslots(teamslots).teamcode) Is Nothing Or teamentryslots(teamslots).teamcode = "" Then
                    teamentryslots(teamslots).teamcode = meetteams(teams).teamcode
                    Exit For
                End If

            Next
        Next
        'Add till to the riders available.
        For I As Integer = 0 To UBound(meetriders)
            ' Riders marked not available, and rows with no rider number, are left out of the
            ' counts.
            If meetriders(I).notavailable = "X" Then Continue For
            If meetriders(I).ridernumber = "" Then Continue For
            For j As Integer = 0 To UBound(teamavail)
                If teamavail(j).teamcode = meetriders(I).teamcode Then
                    teamavail(j).ridersavailable += 1
                    teamavail(j).teamcode = meetriders(I).teamcode
                End If
            Next
        Next
        ' Class limits are copied only after the team codes are in teamentryslots, since
        ' refreshjclasses fills only entries whose code is not blank.
        refreshjclasses(meetteams, jclasses, teamentryslots)
        'Add riders to meetteam number riders available.
        For I As Integer = 0 To UBound(meetriders)
            For j As Integer = 0 To UBound(meetteams)
                ' For each available rider the matching team gets one more available rider, and
                ' the rider takes the team's division.
                If meetriders(I).notavailable <> "X" And meetriders(I).ridernumber <> "" And meetriders(I).teamcode = meetteams(j).teamcode Then
                    meetteams(j).numberridersavailable += 1
                    meetriders(I).teamdivision = meetteams(j).teamdivision
                    ' A rider with no ring yet, blank or "0", takes the team's ring; a rider who
                    ' has one sets the team's ring instead, so when riders of one team differ, the
                    ' last one read decides.
                    If meetriders(I).classring(1) = "" Or meetriders(I).classring(1) = "0" Then
                        For K As Integer = 0 To UBound(meetteams)
                            If meetteams(K).teamcode = meetriders(I).teamcode Then
                                meetriders(I).classring(1) = meetteams(K).ring
                                meetteams(j).ring = meetriders(I).classring(1)
                                Exit For
                            End If
                        Next
                    Else
                        meetteams(j).ring = meetriders(I).classring(1)
                    End If

                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Copies each class's numberentries into the matching teamslotsavail position for every team
    ''' whose code is set; a class with 0 entries keeps the value already there. The arrays are
    ''' reference types, so these writes reach the caller although passed ByVal.
    ''' </summary>
    Public Sub refreshjclasses(ByVal meetteams() As Districtglobals.team, ByVal jclasses() As Districtglobals.juniorclass, ByVal teamentryslots() As jclassglobals.teamentrys)
        'Check to see if a team was selected or unselected.
        Dim I As Integer, j As Integer
        ' Any exception, such as a class index beyond teamslotsavail, stops the copy where it
        ' happened, leaving earlier teams updated and later ones unchanged.
        Try
            For I = 0 To UBound(teamentryslots)
                If teamentryslots(I).teamcode <> "" Then
                    For j = 0 To UBound(jclasses)
                        If jclasses(j).numberentries <> 0 Then
                            teamentryslots(I).teamslotsavail(j) = jclasses(j).numberentries
                        End If
                    Next

                End If

            Next
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Prepares the two junior grids and class pictures: class columns 2 to 19 are locked and
    ''' unsortable, Datagridview1 headers show class numbers, Datagridview2 headers show each
    ''' class's entry limit, and each picture box loads screenname as its image path. Column c
    ''' describes jclasses(c - 2).
    ''' </summary>
    Public Sub loadjclasses(ByVal jclasses() As Districtglobals.juniorclass, ByRef Datagridview1 As DataGridView, ByRef Datagridview2 As DataGridView, ByRef class1pic As PictureBox, _
                           ByRef class2pic As PictureBox, ByRef class3pic As PictureBox, ByRef class4pic As PictureBox, ByRef class5pic As PictureBox, ByRef class6pic As PictureBox, _
                           ByRef class7pic As PictureBox, ByRef class8pic As PictureBox, ByRef class9pic As PictureBox, ByRef class10pic As PictureBox, ByRef class11pic As PictureBox, _
                           ByRef class12pic As PictureBox, ByRef class13pic As PictureBox, ByRef class14pic As PictureBox, ByRef class15pic As PictureBox, ByRef class16pic As PictureBox, _
                           ByRef class17pic As PictureBox, ByRef class18pic As PictureBox)


        For I As Integer = 2 To 19
            ' Read-only columns still raise click events, so marks are set by code such as
            ' jridercellclick rather than typed into the cells.
            Datagridview1.Columns(I).ReadOnly = True
            Datagridview1.Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable
            Datagridview1.Columns(I).Resizable = DataGridViewTriState.NotSet
            Datagridview2.Columns(I).ReadOnly = True
            Datagridview2.Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable
            Datagridview2.Columns(I).Resizable = DataGridViewTriState.NotSet
        Next
        ' Otherwise columns 3 and 4 show the modifiedorder labels of classes 1 and 2 instead of
        ' their class numbers; pictures and limits stay in the same columns either way.
        If currentmeet.StandardOrModified = "Standard" Then
            Datagridview1.Columns(3).HeaderText = jclasses(1).classnumber
            Datagridview1.Columns(4).HeaderText = jclasses(2).classnumber
        Else
            Datagridview1.Columns(3).HeaderText = jclasses(1).modifiedorder
            Datagridview1.Columns(4).HeaderText = jclasses(2).modifiedorder
        End If


        class1pic.ImageLocation = jclasses(0).screenname
        Datagridview1.Columns(2).HeaderText = jclasses(0).classnumber
        Datagridview2.Columns(2).HeaderText = jclasses(0).numberentries
        class2pic.ImageLocation = jclasses(1).screenname
        Datagridview2.Columns(3).HeaderText = jclasses(1).numberentries
        class3pic.ImageLocation = jclasses(2).screenname
        Datagridview2.Columns(4).HeaderText = jclasses(2).numberentries
        class4pic.ImageLocation = jclasses(3).screenname
        Datagridview1.Columns(5).HeaderText = jclasses(3).classnumber
        Datagridview2.Columns(5).HeaderText = jclasses(3).numberentries
        class5pic.ImageLocation = jclasses(4).screenname
        Datagridview1.Columns(6).HeaderText = jclasses(4).classnumber
        Datagridview2.Columns(6).HeaderText = jclasses(4).numberentries
        class6pic.ImageLocation = jclasses(5).screenname
        Datagridview1.Columns(7).HeaderText = jclasses(5).classnumber
        Datagridview2.Columns(7).HeaderText = jclasses(5).numberentries
        class7pic.ImageLocation = jclasses(6).screenname
        Datagridview1.Columns(8).HeaderText = jclasses(6).classnumber
        Datagridview2.Columns(8).HeaderText = jclasses(6).numberentries
        class8pic.ImageLocation = jclasses(7).screenname
        Datagridview1.Columns(9).HeaderText = jclasses(7).classnumber
        Datagridview2.Columns(9).HeaderText = jclasses(7).numberentries
        class9pic.ImageLocation = jclasses(8).screenname
        Datagridview1.Columns(10).HeaderText = jclasses(8).classnumber
        Datagridview2.Columns(10).HeaderText = jclasses(8).numberentries
        class10pic.ImageLocation = jclasses(9).screenname
        Datagridview1.Columns(11).HeaderText = jclasses(9).classnumber
        Datagridview2.Columns(11).HeaderText = jclasses(9).numberentries
        class11pic.ImageLocation = jclasses(10).screenname
        Datagridview1.Columns(12).HeaderText = jclasses(10).classnumber
        Datagridview2.Columns(12).HeaderText = jclasses(10).numberentries
        class12pic.ImageLocation = jclasses(11).screenname
        Datagridview1.Columns(13).HeaderText = jclasses(11).classnumber
        Datagridview2.Columns(13).HeaderText = jclasses(11).numberentries
        class13pic.ImageLocation = jclasses(12).screenname
        Datagridview1.Columns(14).HeaderText = jclasses(12).classnumber
        Datagridview2.Columns(14).HeaderText = jclasses(12).numberentries
        class14pic.ImageLocation = jclasses(13).screenname
        Datagridview1.Columns(15).HeaderText = jclasses(13).classnumber
        Datagridview2.Columns(15).HeaderText = jclasses(13).numberentries
        class15pic.ImageLocation = jclasses(14).screenname
        Datagridview1.Columns(16).HeaderText = jclasses(14).classnumber
        Datagridview2.Columns(16).HeaderText = jclasses(14).numberentries
        class16pic.ImageLocation = jclasses(15).screenname
        Datagridview1.Columns(17).HeaderText = jclasses(15).classnumber
        Datagridview2.Columns(17).HeaderText = jclasses(15).numberentries
        class17pic.ImageLocation = jclasses(16).screenname
        Datagridview1.Columns(18).HeaderText = jclasses(16).classnumber
        Datagridview2.Columns(18).HeaderText = jclasses(16).numberentries
        class18pic.ImageLocation = jclasses(17).screenname
        Datagridview1.Columns(19).HeaderText = jclasses(17).classnumber
        Datagridview2.Columns(19).HeaderText = jclasses(17).numberentries

    End Sub
    ''' <summary>
    ''' Counts "X" marks in columns 2 to 20 of the clicked row and compares the count with the
    ''' team's per-rider cap. Over the cap returns True and leaves the slot cell unchanged;
    ''' otherwise the count is written to the slot cell and False returned. With a cap of 11, a
    ''' twelfth mark returns True.
    ''' </summary>
    Public Function calculatejriderslots(ByRef ridergridview As DataGridView, ByVal RowIndex As Integer, ByVal teamindex As Integer) As Boolean
        Dim column As Integer
        Dim slots As Integer = 0

        For column = 2 To 20
            If ridergridview.Rows(RowIndex).Cells(column).Value = "X" Then
                slots += 1
            End If
        Next

        If slots > JuniorMultiDivisionMultiRing.teamavail(teamindex).ridermaxslots Then
            Return True
        Else
            ridergridview.Rows(RowIndex).Cells(jglobals.slotnumber).Value = slots
            Return False
        End If
    End Function
    ''' <summary>
    ''' Checks a new mark against its class limit and then the team total, returning True to reject
    ''' it. It counts this team's "X" marks in the clicked column against that class's available
    ''' slots, then totals all the team's marks against the division maximum, updating the team grid
    ''' as it goes.
    ''' </summary>
    Public Function calculatejteamslots(ByVal ridergridview As DataGridView, ByRef teamgridview As DataGridView, ByVal ColumnIndex As Integer, ByVal RowIndex As Integer, ByVal currentrider As Integer, _
                                       ByVal currentriderteam As Integer, ByVal teamavailindex As Integer, ByVal currentteamrowindex As Integer) As Boolean
        Dim I As Integer
        Dim slotsrequested As Integer = 0, slotsused As Integer = 0, maxavailslots As Integer
        ' Refreshing first puts each class limit back into teamentryslots, since
        ' getjslotcolumntotals below subtracts from it on every call.
        Call refreshjclasses(DistrictTracker.MeetTeams, DistrictTracker.jclasses, JuniorMultiDivisionMultiRing.teamentryslots)
        For I = 0 To ridergridview.RowCount - 1
            If ridergridview.Rows(I).Cells(jglobals.riderteamcol).Value = currentriderteam Then
                If ridergridview.Rows(I).Cells(ColumnIndex).Value = "X" Then
                    slotsrequested += 1
                End If
            End If
        Next
        ' Example: a class allowing 3 entries with 4 marks from this team is rejected; with 3
        ' marks it passes and the team cell for that column shows 0.
        If slotsrequested > JuniorMultiDivisionMultiRing.teamentryslots(teamavailindex).teamslotsavail(ColumnIndex - 2) Then
            ' The team cell was not written with the rejected X, and the caller adds one back for
            ' it, so one is taken off first.
            teamgridview.Rows(currentteamrowindex).Cells(jglobals.teamslotsmax).Value -= 1
            Return True
        Else
            ' This is computed before getjslotcolumntotals runs, because that call subtracts the
            ' team's marks from teamslotsavail; reading it afterwards would count them twice.
            teamgridview.Rows(currentteamrowindex).Cells(ColumnIndex).Value = JuniorMultiDivisionMultiRing.teamentryslots(teamavailindex).teamslotsavail(ColumnIndex - 2) - slotsrequested
            slotsused = 0
            Call getjslotcolumntotals(ridergridview, JuniorMultiDivisionMultiRing.teamentryslots, slotsused, currentriderteam, teamgridview, currentteamrowindex)
            ' Total check: a division D team, maximum 16, using 17 slots gives -1 and is rejected,
            ' and the clicked column's team cell goes back up by one.
            maxavailslots = JuniorMultiDivisionMultiRing.teamavail(teamavailindex).teammaxslots - slotsused
            teamgridview.Rows(currentteamrowindex).Cells(jglobals.teamslotsmax).Value = JuniorMultiDivisionMultiRing.teamavail(teamavailindex).teammaxslots - slotsused

            If maxavailslots < 0 Then
                teamgridview.Rows(currentteamrowindex).Cells(ColumnIndex).Value = teamgridview.Rows(currentteamrowindex).Cells(ColumnIndex).Value + 1
                Return True
            Else
                teamgridview.Rows(currentteamrowindex).Cells(jglobals.teamslotsmax).Value = maxavailslots
            End If
        End If
        Return False
    End Function
    ''' <summary>
    ''' Handles a click on the junior rider grid: skips headers and n/a cells, toggles the clicked
    ''' class, dual or partner cell under the etrot rules, then checks the rider cap and the team
    ''' caps, undoing the change with a message when either is exceeded.
    ''' </summary>
    Public Sub jridercellclick(ByRef ridergridview As DataGridView, ByRef teamgridview As DataGridView, ByRef partnerlst As ListBox, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Dim J As Integer, msg As String
        Dim I As Integer, x As Integer, teamrow As Integer, ridercount As Integer, currentriderteam As Integer, ridernumber As Integer
        Dim calcriderslots As Boolean = False, calcteamslots As Boolean = False
        'See if the current row is the column head
        If e.RowIndex = -1 Then
            Exit Sub
        Else
            I = e.RowIndex
            'The current row and column are riders checking the individual box
            ridernumber = ridergridview.Rows(e.RowIndex).Cells(1).Value
            ' Both the rider number and the team code are read into Integers, so these cells must
            ' hold numeric text.
            currentriderteam = ridergridview.Rows(e.RowIndex).Cells(jglobals.riderteamcol).Value
            ' Only columns 2 to 21 react, and cells showing n/a ignore the click entirely, so
            ' blocked classes cannot be checked.
            If e.ColumnIndex > 1 And e.ColumnIndex < 22 And ridergridview.Rows(I).Cells(e.ColumnIndex).Value <> "n/a" Then
                'Find the row of teamgrid
                For J = 0 To teamgridview.RowCount - 1
                    ' teamrow and ridercount end on the last match and stay 0 with none;
                    ' ridercount is the team's index in teamavail, used for its caps.
                    If teamgridview.Rows(J).Cells(jglobals.teamcodecol).Value = currentriderteam Then
                        teamrow = J
                    End If
                Next
                'find the row from teamavail
                For J = 0 To UBound(JuniorMultiDivisionMultiRing.teamavail)
                    If JuniorMultiDivisionMultiRing.teamavail(J).teamcode = ridergridview.Rows(e.RowIndex).Cells(jglobals.riderteamcol).Value Then
                        ridercount = J
                    End If
                Next
                'check to see if partner list box is visible
                If partnerlst.Visible = True Then partnerlst.Visible = False
                'Special code for the etrot
                Select Case e.ColumnIndex
                    ' The two etrot classes exclude the eight classes listed below: checking an
                    ' etrot marks all eight n/a, and unchecking it clears all eight plus both
                    ' etrots.
                    Case jglobals.englishetrot, jglobals.westernetrot
                        If ridergridview.Rows(I).Cells(e.ColumnIndex).Value = "" Then
                            ridergridview.Rows(I).Cells(jglobals.saddlepattern).Value = "n/a"
                            ridergridview.Rows(I).Cells(jglobals.equitOverFences).Value = "n/a"
                            ridergridview.Rows(I).Cells(jglobals.saddleequit).Value = "n/a"
                            ridergridview.Rows(I).Cells(jglobals.huntseat).Value = "n/a"
                            ridergridview.Rows(I).Cells(jglobals.ebareback).Value = "n/a"
                            ridergridview.Rows(I).Cells(jglobals.westerne).Value = "n/a"
                            ridergridview.Rows(I).Cells(jglobals.westernriding).Value = "n/a"
                            ridergridview.Rows(I).Cells(jglobals.westernbareback).Value = "n/a"
                            ridergridview.Rows(I).Cells(e.ColumnIndex).Value = "X"
                        ElseIf ridergridview.Rows(I).Cells(e.ColumnIndex).Value = "X" Then
                            ridergridview.Rows(I).Cells(jglobals.saddlepattern).Value = ""
                            ridergridview.Rows(I).Cells(jglobals.equitOverFences).Value = ""
                            ridergridview.Rows(I).Cells(jglobals.saddleequit).Value = ""
                            ridergridview.Rows(I).Cells(jglobals.huntseat).Value = ""
                            ridergridview.Rows(I).Cells(jglobals.ebareback).Value = ""
                            ridergridview.Rows(I).Cells(jglobals.westerne).Value = ""
                            ridergridview.Rows(I).Cells(jglobals.westernriding).Value = ""
                            ridergridview.Rows(I).Cells(jglobals.westernbareback).Value = ""
                            ridergridview.Rows(I).Cells(jglobals.englishetrot).Value = ""
                            ridergridview.Rows(I).Cells(jglobals.westernetrot).Value = ""
                            ridergridview.Rows(I).Cells(e.ColumnIndex).Value = ""
                        End If
                    ' Checking any of the eight marks both etrots n/a. Unchecking recounts the
                    ' eight and frees the etrots only when none remain: with saddleequit and
                    ' huntseat checked, unchecking huntseat leaves 1, so the etrots stay n/a.
                    Case jglobals.saddleequit, jglobals.huntseat, jglobals.ebareback, jglobals.westerne, jglobals.westernriding, jglobals.westernbareback, jglobals.saddlepattern, jglobals.equitOverFences
                        If ridergridview.Rows(I).Cells(e.ColumnIndex).Value = "" Then
                            ridergridview.Rows(I).Cells(e.ColumnIndex).Value = "X"
                            ridergridview.Rows(I).Cells(jglobals.englishetrot).Value = "n/a"
                            ridergridview.Rows(I).Cells(jglobals.westernetrot).Value = "n/a"
                        ElseIf ridergridview.Rows(I).Cells(e.ColumnIndex).Value = "X" Then
                            ridergridview.Rows(I).Cells(e.ColumnIndex).Value = ""
                            Dim cnt As Integer = 0
                            If ridergridview.Rows(I).Cells(jglobals.saddlepattern).Value = "X" Then cnt += 1
                            If ridergridview.Rows(I).Cells(jglobals.equitOverFences).Value = "X" Then cnt += 1
                            If ridergridview.Rows(I).Cells(jglobals.saddleequit).Value = "X" Then cnt += 1
                            If ridergridview.Rows(I).Cells(jglobals.huntseat).Value = "X" Then cnt += 1
                            If ridergridview.Rows(I).Cells(jglobals.ebareback).Value = "X" Then cnt += 1
                            If ridergridview.Rows(I).Cells(jglobals.westerne).Value = "X" Then cnt += 1
                            If ridergridview.Rows(I).Cells(jglobals.westernriding).Value = "X" Then cnt += 1
                            If ridergridview.Rows(I).Cells(jglobals.westernbareback).Value = "X" Then cnt += 1
                            If cnt = 0 Then
                                ridergridview.Rows(I).Cells(jglobals.englishetrot).Value = ""
                                ridergridview.Rows(I).Cells(jglobals.westernetrot).Value = ""
                            End If
                        End If
                    Case jglobals.dualridernumber
                        ' A dual mark is offered only when the cell is neither n/a nor already X,
                        ' and only when no row already names this rider as its partner.
                        If ridergridview.Rows(e.RowIndex).Cells(jglobals.dualridernumber).Value <> "n/a" And ridergridview.Rows(e.RowIndex).Cells(jglobals.dualridernumber).Value <> "X" Then
                            Dim riderfoundinpartner As Boolean = False
                            For J = 0 To ridergridview.Rows.Count - 1
                                If ridergridview.Rows(e.RowIndex).Cells(1).Value = ridergridview.Rows(J).Cells(jglobals.partnernumber).Value Then
                                    riderfoundinpartner = True
                                End If
                            Next
                            If riderfoundinpartner = False Then
                                partnerlst.Refresh()
                                partnerlst.ClearSelected()
                                partnerlst.Items.Clear()
                                partnerlst.Visible = True
                                I = e.RowIndex
                                ' The dual mark is set before the candidate list is built, so the
                                ' clicked rider fails the dual test and is left out of its own
                                ' list.
                                ridergridview.Rows(I).Cells(jglobals.dualridernumber).Value = "X"
                                For x = 0 To ridergridview.RowCount - 1
                                    If currentriderteam = ridergridview.Rows(x).Cells(jglobals.riderteamcol).Value Then
                                        'Check to see if the rider was previously selected.
                                        For J = 0 To ridergridview.RowCount - 1
                                            ' The inner loop runs to the end only when no row
                                            ' names rider x as partner and x has no dual mark; J
                                            ' then equals RowCount and x is added as a candidate.
                                            If ridergridview.Rows(x).Cells(1).Value = ridergridview.Rows(J).Cells(jglobals.partnernumber).Value Then
                                                Exit For
                                            ElseIf ridergridview.Rows(x).Cells(jglobals.dualridernumber).Value = "X" Then
                                                Exit For
                                            End If
                                        Next
                                        If J >= ridergridview.RowCount Then
                                            partnerlst.Items.Add(ridergridview.Rows(x).Cells(1).Value)
                                        End If
                                    End If
                                Next
                                ' With no candidates the list hides, and the check after the
                                ' Select then removes the dual mark because no partner can be
                                ' chosen.
                                If partnerlst.Items.Count = 0 Then
                                    partnerlst.Visible = False
                                End If
                            End If
                        ElseIf e.ColumnIndex = jglobals.dualridernumber Then
                            ' This branch covers a dual cell that is n/a or X, and only an X is
                            ' acted on, clearing the dual mark and partner; the slot cell set here
                            ' is rewritten by calculatejriderslots below unless the rider is over
                            ' the cap.
                            If ridergridview.Rows(e.RowIndex).Cells(jglobals.dualridernumber).Value = "X" Then
                                I = e.RowIndex
                                ridergridview.Rows(I).Cells(jglobals.dualridernumber).Value = ""
                                ridergridview.Rows(I).Cells(jglobals.partnernumber).Value = ""
                                ridergridview.Rows(I).Cells(jglobals.slotnumber).Value = Str(CInt(ridergridview.Rows(e.RowIndex).Cells(jglobals.slotnumber).Value) + 1)
                                teamgridview.Refresh()
                            End If
                        End If
                    Case jglobals.partnernumber
                        ' The partner list is rebuilt only for a rider with a dual mark, listing
                        ' same-team riders other than this one who are not already a partner and
                        ' have no dual mark.
                        If ridergridview.Rows(e.RowIndex).Cells(jglobals.dualridernumber).Value = "X" Then
                            partnerlst.Refresh()
                            partnerlst.ClearSelected()
                            partnerlst.Items.Clear()
                            partnerlst.Visible = True
                            I = e.RowIndex
                            For x = 0 To ridergridview.RowCount - 1
                                If currentriderteam = ridergridview.Rows(x).Cells(jglobals.riderteamcol).Value And ridernumber <> ridergridview.Rows(x).Cells(1).Value Then
                                    'Check to see if the rider was previously selected.
                                    For J = 0 To ridergridview.RowCount - 1
                                        If ridergridview.Rows(x).Cells(1).Value = ridergridview.Rows(J).Cells(jglobals.partnernumber).Value Then
                                            Exit For
                                        ElseIf ridergridview.Rows(x).Cells(jglobals.dualridernumber).Value = "X" Then
                                            Exit For
                                        End If

                                    Next
                                    If J >= ridergridview.RowCount Then
                                        partnerlst.Items.Add(ridergridview.Rows(x).Cells(1).Value)
                                    End If
                                End If
                            Next
                            If partnerlst.Items.Count = 0 Then
                                partnerlst.Visible = False
                            End If
                        End If
                    Case Else
                        ' Every other class column simply toggles between X and blank.
                        If ridergridview.Rows(I).Cells(e.ColumnIndex).Value = "X" Or ridergridview.Rows(I).Cells(e.ColumnIndex).Value = "n/a" Then
                            'Value = X so set it to blank to uncheck it
                            ridergridview.Rows(I).Cells(e.ColumnIndex).Value = ""
                        ElseIf ridergridview.Rows(I).Cells(e.ColumnIndex).Value = "" Then
                            'Value = blank so set it to x to check it
                            ridergridview.Rows(I).Cells(e.ColumnIndex).Value = "X"
                        End If
                End Select
                ' The dual mark stays only while a partner is named or the list is open to pick
                ' one.
                If ridergridview.Rows(I).Cells(jglobals.dualridernumber).Value = "X" And ridergridview.Rows(I).Cells(jglobals.partnernumber).Value = "" And partnerlst.Visible = False Then
                    'Dual rider is checked but partner is not selected.
                    ridergridview.Rows(e.RowIndex).Cells(jglobals.dualridernumber).Value = ""
                End If
                'Call the function to calculate teams slots left
                calcriderslots = calculatejriderslots(ridergridview, e.RowIndex, ridercount)
                ' The rider cap is checked first; the class and team checks run only when it
                ' passes.
                If calcriderslots = True Then
                    'Show message too many entries
                    msg = ridergridview.Rows(e.RowIndex).Cells(1).Value & " has too many entries "
                    MsgBox(msg, MsgBoxStyle.Critical, " Too Many Entries ")
                    ' clearjuniornaslots blanks the clicked cell and, for an etrot or one of the
                    ' eight linked classes, undoes the n/a marks the click set.
                    Call clearjuniornaslots(ridergridview, I, e.ColumnIndex)
                    ridergridview.Refresh()
                    partnerlst.Visible = False
                    Exit Sub
                Else
                    calcteamslots = calculatejteamslots(ridergridview, teamgridview, e.ColumnIndex, e.RowIndex, ridernumber, currentriderteam, ridercount, teamrow)
                    If calcteamslots = True Then
                        'Show message too many entries
                        msg = teamgridview.Rows(teamrow).Cells(0).Value & " has too many entries in a class"
                        MsgBox(msg, MsgBoxStyle.Critical, " Too Many Entries in class")
                        Call clearjuniornaslots(ridergridview, I, e.ColumnIndex)
                        ' calculatejriderslots already wrote a count that included the rejected
                        ' mark, so one is taken off here.
                        ridergridview.Rows(I).Cells(jglobals.slotnumber).Value -= 1
                        ridergridview.Refresh()
                        teamgridview.Rows(teamrow).Cells(jglobals.teamslotsmax).Value += 1
                        teamgridview.Refresh()
                        partnerlst.Visible = False
                        Exit Sub
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Undoes a rejected click on one cell of a junior row. An etrot that was just checked releases
    ''' all ten linked cells; one of the eight linked classes is cleared and the etrots are freed if
    ''' no other of the eight remains; the clicked cell ends blank in every case.
    ''' </summary>
    Public Sub clearjuniornaslots(ByRef ridergridview As DataGridView, ByVal currentrow As Integer, ByVal columnindex As Integer)
        Select Case columnindex
            Case jglobals.englishetrot, jglobals.westernetrot
                If ridergridview.Rows(currentrow).Cells(columnindex).Value = "X" Then
                    ridergridview.Rows(currentrow).Cells(jglobals.saddlepattern).Value = ""
                    ridergridview.Rows(currentrow).Cells(jglobals.equitOverFences).Value = ""
                    ridergridview.Rows(currentrow).Cells(jglobals.saddleequit).Value = ""
                    ridergridview.Rows(currentrow).Cells(jglobals.huntseat).Value = ""
                    ridergridview.Rows(currentrow).Cells(jglobals.ebareback).Value = ""
                    ridergridview.Rows(currentrow).Cells(jglobals.westerne).Value = ""
                    ridergridview.Rows(currentrow).Cells(jglobals.westernriding).Value = ""
                    ridergridview.Rows(currentrow).Cells(jglobals.westernbareback).Value = ""
                    ridergridview.Rows(currentrow).Cells(jglobals.englishetrot).Value = ""
                    ridergridview.Rows(currentrow).Cells(jglobals.westernetrot).Value = ""
                End If
            Case jglobals.saddleequit, jglobals.huntseat, jglobals.ebareback, jglobals.westerne, jglobals.westernriding, jglobals.westernbareback, jglobals.saddlepattern, jglobals.equitOverFences
                ' The rejected cell is cleared before the count, so it does not hold the etrots.
                ridergridview.Rows(currentrow).Cells(columnindex).Value = ""
                Dim Cntofclasses As Integer = 0
                If ridergridview.Rows(currentrow).Cells(jglobals.saddlepattern).Value = "X" Then Cntofclasses += 1
                If ridergridview.Rows(currentrow).Cells(jglobals.equitOverFences).Value = "X" Then Cntofclasses += 1
                If ridergridview.Rows(currentrow).Cells(jglobals.saddleequit).Value = "X" Then Cntofclasses += 1
                If ridergridview.Rows(currentrow).Cells(jglobals.huntseat).Value = "X" Then Cntofclasses += 1
                If ridergridview.Rows(currentrow).Cells(jglobals.ebareback).Value = "X" Then Cntofclasses += 1
                If ridergridview.Rows(currentrow).Cells(jglobals.westerne).Value = "X" Then Cntofclasses += 1
                If ridergridview.Rows(currentrow).Cells(jglobals.westernriding).Value = "X" Then Cntofclasses += 1
                If ridergridview.Rows(currentrow).Cells(jglobals.westernbareback).Value = "X" Then Cntofclasses += 1
                If Cntofclasses = 0 Then
                    ridergridview.Rows(currentrow).Cells(jglobals.englishetrot).Value = ""
                    ridergridview.Rows(currentrow).Cells(jglobals.westernetrot).Value = ""
                End If
        End Select
        ridergridview.Rows(currentrow).Cells(columnindex).Value = ""
    End Sub

#End Region
#Region "SeniorMultiDivisionMultiRing"
    ''' <summary>
    ''' Senior counterpart of getjteamslots with the same rule: each "X" in classes(1) to
    ''' classes(19) of the team's riders lowers teamslotsavail(K - 1) and adds one to slotcount, and
    ''' the team must already be present in teamentryslots.
    ''' </summary>
    Public Sub getsteamslots(ByVal teamcode As String, ByVal MeetRiders() As Districtglobals.meetrider, ByRef teamentryslots() As sclassglobals.teamentrys, ByRef slotcount As Integer)
        slotcount = 0
        Dim I As Integer, j As Integer
        For j = 0 To UBound(teamentryslots)
            If teamentryslots(j).teamcode = teamcode Then Exit For
        Next
        For I = 0 To UBound(MeetRiders)
            If MeetRiders(I).teamcode <> teamcode Then Continue For
            For K As Integer = 1 To 19
                Dim classring As String = MeetRiders(I).classes(K)
                If classring = "X" Then
                    teamentryslots(j).teamslotsavail(K - 1) -= 1
                    slotcount += 1

                End If
            Next

        Next
    End Sub

    ''' <summary>
    ''' Senior per-rider cap, using the same table as createjslotsdivision: for example a division A
    ''' team with 8 available riders gets 11, while 9 or more, or 0, get 8.
    ''' </summary>
    Public Sub createsslotsdivision(ByRef ridersavail() As sclassglobals.teamavailable)
        Dim maxslots As Integer
        For I As Integer = 0 To UBound(ridersavail)
            Select Case ridersavail(I).teamdivision
                Case "A", "a"
                    Select Case CInt(ridersavail(I).ridersavailable)
                        Case 1
                            maxslots = 16
                        Case 2
                            maxslots = 17
                        Case 3
                            maxslots = 17
                        Case 4
                            maxslots = 17
                        Case 5
                            maxslots = 16
                        Case 6
                            maxslots = 14
                        Case 7
                            maxslots = 12
                        Case 8
                            maxslots = 11
                        Case Else
                            maxslots = 8
                    End Select

                Case "B", "b"
                    Select Case CInt(ridersavail(I).ridersavailable)
                        Case 1
                            maxslots = 16
                        Case 2
                            maxslots = 17
                        Case 3
                            maxslots = 17
                        Case 4
                            maxslots = 14
                        Case 5
                            maxslots = 12
                        Case 6
                            maxslots = 11
                        Case Else
                            maxslots = 8
                    End Select
                Case "C", "c"
                    Select Case CInt(ridersavail(I).ridersavailable)
                        Case 1
                            maxslots = 16
                        Case 2
                            maxslots = 15
                        Case 3
                            maxslots = 11
                        Case Else
                            maxslots = 8
                    End Select
                Case "D", "d"
                    Select Case CInt(ridersavail(I).ridersavailable)
                        Case 1
                            maxslots = 16
                        Case 2
                            maxslots = 11
                        Case Else
                            maxslots = 8
                    End Select
            End Select
            ridersavail(I).ridermaxslots = maxslots
        Next
    End Sub
    ''' <summary>
    ''' Counts the "X" marks in classes from index 1 and returns the count through calcslots as
    ''' text; the return value is True every time.
    ''' </summary>
    Public Function getsslotsavailable(ByVal teamavail As sclassglobals.teamavailable, ByRef calcslots As String, ByVal meetriders As Districtglobals.meetrider) As Boolean
        Dim numberslots As Integer = 0
        Dim classindex As Integer
        For classindex = 1 To UBound(meetriders.classes)
            If meetriders.classes(classindex) = "X" Then
                numberslots += 1
            End If

        Next
        calcslots = numberslots
        Return True
    End Function
    ''' <summary>
    ''' Senior column totals: every "X" in columns 2 to 18 of the team's rows with a non-empty first
    ''' cell lowers teamslotsavail(column - 2) and is counted in numberused. Unlike the junior
    ''' version it leaves the team grid untouched.
    ''' </summary>
    Public Sub getsslotcolumntotals(ByVal ridergridview As DataGridView, ByRef teamentryslots() As sclassglobals.teamentrys, ByRef numberused As Integer, ByVal currentriderteam As Integer, _
                                 ByRef teamgridview As DataGridView, ByVal currentteamrowindex As Integer)
        numberused = 0
        Dim teamindex As Integer, I As Integer, column As Integer
        ' teamindex is the last entry whose code equals the team number, or 0 when none does.
        For I = 0 To UBound(teamentryslots)
            If teamentryslots(I).teamcode = currentriderteam Then
                teamindex = I
            End If
        Next
        For I = 0 To ridergridview.Rows.Count - 1
            If ridergridview.Rows(I).Cells(0).Value <> "" And ridergridview.Rows(I).Cells(sglobals.riderteamcol).Value = currentriderteam Then
                For column = 2 To 18
                    If ridergridview.Rows(I).Cells(column).Value = "X" Then
                        teamentryslots(teamindex).teamslotsavail(column - 2) -= 1
                        numberused += 1
                    End If
                Next
            End If
        Next
    End Sub
    ''' <summary>
    ''' Builds the senior team tables the same way as createjavailablity: a fresh 31-entry
    ''' teamavail, division maxima of 63, 42, 24 and 16 for A to D, available rider counts, class
    ''' limits copied in, and team rings settled against rider rings.
    ''' </summary>
    Public Sub createsavailablity(ByRef meetteams() As Districtglobals.team, meetriders() As Districtglobals.meetrider, ByRef teamavail() As sclassglobals.teamavailable, ByRef teamentryslots() As sclassglobals.teamentrys, _
                                  sclasses() As Districtglobals.seniorclass)
        ReDim teamavail(30)
        Dim teams As Integer, teamavailablity As Integer, teamslots As Integer
        For teams = 0 To UBound(meetteams)
            If meetteams(teams).teamcode = "" Then Continue For
            For teamavailablity = 0 To UBound(teamavail)
                If (teamavail(teamavailablity).teamcode) Is Nothing Or teamavail(teamavailablity).teamcode = "" Then
                    teamavail(teamavailablity).teamcode = meetteams(teams).teamcode
                    teamavail(teamavailablity).teamdivision = meetteams(teams).teamdivision
                    Select Case teamavail(teamavailablity).teamdivision
                        Case "A"
                            teamavail(teamavailablity).teammaxslots = 63
                        Case "B"
                            teamavail(teamavailablity).teammaxslots = 42
                        Case "C"
                            teamavail(teamavailablity).teammaxslots = 24
                        Case "D"
                            teamavail(teamavailablity).teammaxslots = 16
                    End Select

                    Exit For
                End If
            Next
            For teamslots = 0 To UBound(teamentryslots)
                If (teamentryslots(teamslots).teamcode) Is Nothing Or teamentryslots(teamslots).teamcode = "" Then
                    teamentryslots(teamslots).teamcode = meetteams(teams).teamcode
                    Exit For
                End If
            Next
        Next
        'Add till to the riders available.
        For I As Integer = 0 To UBound(meetriders)
            ' Unavailable riders and rows with no rider number are not counted.
            If meetriders(I).notavailable = "X" Then Continue For
            If meetriders(I).ridernumber = "" Then Continue For
            For j As Integer = 0 To UBound(teamavail)
                If teamavail(j).teamcode = meetriders(I).teamcode Then
                    teamavail(j).ridersavailable += 1
                End If
            Next
        Next
        ' Runs after the team codes are placed, since only entries with a code receive class
        ' limits.
        Call refreshsclasses(meetteams, sclasses, teamentryslots)
        'Add riders to meetteam number riders available.
        For I As Integer = 0 To UBound(meetriders)
            For j As Integer = 0 To UBound(meetteams)
                If meetriders(I).notavailable <> "X" And meetriders(I).ridernumber <> "" And meetriders(I).teamcode = meetteams(j).teamcode Then
                    meetteams(j).numberridersavailable += 1
                    meetriders(I).teamdivision = meetteams(j).teamdivision
                    ' As in the junior version, a rider with no ring takes the team's, and
                    ' otherwise the rider's ring becomes the team's, the last rider read winning.
                    If meetriders(I).classring(1) = "" Or meetriders(I).classring(1) = "0" Then
                        For K As Integer = 0 To UBound(meetteams)
                            If meetteams(K).teamcode = meetriders(I).teamcode Then
                                meetriders(I).classring(1) = meetteams(K).ring
                                meetteams(j).ring = meetriders(I).classring(1)
                                Exit For
                            End If
                        Next
                    Else
                        meetteams(j).ring = meetriders(I).classring(1)
                    End If

                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Copies each senior class's entry limit into teamslotsavail for every team with a code,
    ''' keeping old values for classes whose limit is 0; any exception silently ends the copy.
    ''' </summary>
    Public Sub refreshsclasses(ByVal meetteams() As Districtglobals.team, ByVal sclasses() As Districtglobals.seniorclass, ByVal teamentryslots() As sclassglobals.teamentrys)
        'Check to see if a team was selected or unselected.
        Dim I As Integer, j As Integer
        Try
            For I = 0 To UBound(teamentryslots)
                If teamentryslots(I).teamcode <> "" Then
                    For j = 0 To UBound(sclasses)
                        If sclasses(j).numberentries <> 0 Then
                            teamentryslots(I).teamslotsavail(j) = sclasses(j).numberentries
                        End If
                    Next

                End If

            Next
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Labels the senior grids for 17 classes, columns 2 to 18: class numbers on Datagridview1,
    ''' entry limits on Datagridview2 and screen images on the pictures, with locking applied to
    ''' columns 2 to 19.
    ''' </summary>
    Public Sub loadsclasses(ByVal sclasses() As Districtglobals.seniorclass, ByRef Datagridview1 As DataGridView, ByRef Datagridview2 As DataGridView, ByRef class1pic As PictureBox,
                           ByRef class2pic As PictureBox, ByRef class3pic As PictureBox, ByRef class4pic As PictureBox, ByRef class5pic As PictureBox, ByRef class6pic As PictureBox,
                           ByRef class7pic As PictureBox, ByRef class8pic As PictureBox, ByRef class9pic As PictureBox, ByRef class10pic As PictureBox, ByRef class11pic As PictureBox,
                           ByRef class12pic As PictureBox, ByRef class13pic As PictureBox, ByRef class14pic As PictureBox, ByRef class15pic As PictureBox, ByRef class16pic As PictureBox,
                           ByRef class17pic As PictureBox)

        For I As Integer = 2 To 19
            Datagridview1.Columns(I).ReadOnly = True
            Datagridview1.Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable
            Datagridview1.Columns(I).Resizable = DataGridViewTriState.NotSet
            Datagridview2.Columns(I).ReadOnly = True
            Datagridview2.Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable
            Datagridview2.Columns(I).Resizable = DataGridViewTriState.NotSet
        Next
        ' Standard mode puts classes 1 and 2 in columns 3 and 4 in order. Otherwise they trade
        ' places, header, picture and limit together, with the modifiedorder text as header, so
        ' column 3 then describes class 2.
        If currentmeet.StandardOrModified = "Standard" Then
            Datagridview1.Columns(3).HeaderText = sclasses(1).classnumber
            class2pic.ImageLocation = sclasses(1).screenname
            Datagridview2.Columns(3).HeaderText = sclasses(1).numberentries
            Datagridview1.Columns(4).HeaderText = sclasses(2).classnumber
            class3pic.ImageLocation = sclasses(2).screenname
            Datagridview2.Columns(4).HeaderText = sclasses(2).numberentries
        Else
            Datagridview1.Columns(3).HeaderText = sclasses(2).modifiedorder
            class2pic.ImageLocation = sclasses(2).screenname
            Datagridview2.Columns(3).HeaderText = sclasses(2).numberentries
            Datagridview1.Columns(4).HeaderText = sclasses(1).modifiedorder
            class3pic.ImageLocation = sclasses(1).screenname
            Datagridview2.Columns(4).HeaderText = sclasses(1).numberentries
        End If

        class1pic.ImageLocation = sclasses(0).screenname
        Datagridview1.Columns(2).HeaderText = sclasses(0).classnumber
        Datagridview2.Columns(2).HeaderText = sclasses(0).numberentries
        class4pic.ImageLocation = sclasses(3).screenname
        Datagridview1.Columns(5).HeaderText = sclasses(3).classnumber
        Datagridview2.Columns(5).HeaderText = sclasses(3).numberentries
        class5pic.ImageLocation = sclasses(4).screenname
        Datagridview1.Columns(6).HeaderText = sclasses(4).classnumber
        Datagridview2.Columns(6).HeaderText = sclasses(4).numberentries
        class6pic.ImageLocation = sclasses(5).screenname
        Datagridview1.Columns(7).HeaderText = sclasses(5).classnumber
        Datagridview2.Columns(7).HeaderText = sclasses(5).numberentries
        class7pic.ImageLocation = sclasses(6).screenname
        Datagridview1.Columns(8).HeaderText = sclasses(6).classnumber
        Datagridview2.Columns(8).HeaderText = sclasses(6).numberentries
        class8pic.ImageLocation = sclasses(7).screenname
        Datagridview1.Columns(9).HeaderText = sclasses(7).classnumber
        Datagridview2.Columns(9).HeaderText = sclasses(7).numberentries
        class9pic.ImageLocation = sclasses(8).screenname
        Datagridview1.Columns(10).HeaderText = sclasses(8).classnumber
        Datagridview2.Columns(10).HeaderText = sclasses(8).numberentries
        class10pic.ImageLocation = sclasses(9).screenname
        Datagridview1.Columns(11).HeaderText = sclasses(9).classnumber
        Datagridview2.Columns(11).HeaderText = sclasses(9).numberentries
        class11pic.ImageLocation = sclasses(10).screenname
        Datagridview1.Columns(12).HeaderText = sclasses(10).classnumber
        Datagridview2.Columns(12).HeaderText = sclasses(10).numberentries
        class12pic.ImageLocation = sclasses(11).screenname
        Datagridview1.Columns(13).HeaderText = sclasses(11).classnumber
        Datagridview2.Columns(13).HeaderText = sclasses(11).numberentries
        class13pic.ImageLocation = sclasses(12).screenname
        Datagridview1.Columns(14).HeaderText = sclasses(12).classnumber
        Datagridview2.Columns(14).HeaderText = sclasses(12).numberentries
        class14pic.ImageLocation = sclasses(13).screenname
        Datagridview1.Columns(15).HeaderText = sclasses(13).classnumber
        Datagridview2.Columns(15).HeaderText = sclasses(13).numberentries
        class15pic.ImageLocation = sclasses(14).screenname
        Datagridview1.Columns(16).HeaderText = sclasses(14).classnumber
        Datagridview2.Columns(16).HeaderText = sclasses(14).numberentries
        class16pic.ImageLocation = sclasses(15).screenname
        Datagridview1.Columns(17).HeaderText = sclasses(15).classnumber
        Datagridview2.Columns(17).HeaderText = sclasses(15).numberentries
        class17pic.ImageLocation = sclasses(16).screenname
        Datagridview1.Columns(18).HeaderText = sclasses(16).classnumber
        Datagridview2.Columns(18).HeaderText = sclasses(16).numberentries

    End Sub
    ''' <summary>
    ''' Senior rider cap check over columns 2 to 18: True when the row's marks exceed ridermaxslots;
    ''' otherwise the count is written to the slot cell and False returned.
    ''' </summary>
    Public Function calculatesriderslots(ByRef ridergridview As DataGridView, ByVal RowIndex As Integer, ByVal teamindex As Integer) As Boolean
        Dim column As Integer
        Dim slots As Integer = 0

        For column = 2 To 18
            If ridergridview.Rows(RowIndex).Cells(column).Value = "X" Then
                slots += 1
            End If
        Next

        If slots > SeniorMultiDivisionMultiRing.teamavail(teamindex).ridermaxslots Then
            Return True
        Else
            ridergridview.Rows(RowIndex).Cells(sglobals.slotnumber).Value = slots
            Return False
        End If
    End Function
    ''' <summary>
    ''' Senior class and team check, matching calculatejteamslots: refresh limits, count this team's
    ''' marks in the clicked column against its class limit, then total all the team's marks against
    ''' the division maximum; True rejects the mark.
    ''' </summary>
    Public Function calculatesteamslots(ByVal ridergridview As DataGridView, ByRef teamgridview As DataGridView, ByVal ColumnIndex As Integer, ByVal RowIndex As Integer, ByVal currentrider As Integer,
                                        ByVal currentriderteam As Integer, ByVal teamavailindex As Integer, ByVal currentteamrowindex As Integer) As Boolean
        Dim I As Integer
        Dim slotsrequested As Integer = 0, slotsused As Integer = 0, maxavailslots As Integer
        ' The refresh restores class limits before getsslotcolumntotals subtracts from them again.
        Call refreshsclasses(DistrictTracker.MeetTeams, DistrictTracker.sclasses, SeniorMultiDivisionMultiRing.teamentryslots)
        For I = 0 To ridergridview.RowCount - 1
            If ridergridview.Rows(I).Cells(sglobals.riderteamcol).Value = currentriderteam Then
                If ridergridview.Rows(I).Cells(ColumnIndex).Value = "X" Then
                    slotsrequested += 1
                End If
            End If
        Next
        If slotsrequested > SeniorMultiDivisionMultiRing.teamentryslots(teamavailindex).teamslotsavail(ColumnIndex - 2) Then
            ' As in the junior form, the caller adds one back to the team cell that was not written.
            teamgridview.Rows(currentteamrowindex).Cells(sglobals.teamslotsmax).Value -= 1
            Return True
        Else
            ' Read before the totals call lowers teamslotsavail by the team's marks, so each mark
            ' is subtracted once.
            teamgridview.Rows(currentteamrowindex).Cells(ColumnIndex).Value = SeniorMultiDivisionMultiRing.teamentryslots(teamavailindex).teamslotsavail(ColumnIndex - 2) - slotsrequested
            slotsused = 0
            Call getsslotcolumntotals(ridergridview, SeniorMultiDivisionMultiRing.teamentryslots, slotsused, currentriderteam, teamgridview, currentteamrowindex)
            maxavailslots = SeniorMultiDivisionMultiRing.teamavail(teamavailindex).teammaxslots - slotsused
            teamgridview.Rows(currentteamrowindex).Cells(sglobals.teamslotsmax).Value = SeniorMultiDivisionMultiRing.teamavail(teamavailindex).teammaxslots - slotsused

            ' Over the team maximum, the column's team cell is raised by one, giving back the
            ' rejected mark's share.
            If maxavailslots < 0 Then
                teamgridview.Rows(currentteamrowindex).Cells(ColumnIndex).Value = teamgridview.Rows(currentteamrowindex).Cells(ColumnIndex).Value + 1
                Return True
            Else
                teamgridview.Rows(currentteamrowindex).Cells(sglobals.teamslotsmax).Value = maxavailslots
            End If
        End If
        Return False
    End Function
    ''' <summary>
    ''' Senior grid click handler: like the junior one but without the etrot rules, so a rejected
    ''' mark is undone by blanking just the clicked cell.
    ''' </summary>
    Public Sub sridercellclick(ByRef ridergridview As DataGridView, ByRef teamgridview As DataGridView, ByRef partnerlst As ListBox, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Dim J As Integer, msg As String
        Dim I As Integer, x As Integer, teamrow As Integer, ridercount As Integer, currentriderteam As Integer, ridernumber As Integer
        Dim calcriderslots As Boolean = False, calcteamslots As Boolean = False
        'See if the current row is the column head
        If e.RowIndex = -1 Then
            Exit Sub
        Else
            I = e.RowIndex
            'The current row and column are riders checking the individual box
            ridernumber = ridergridview.Rows(e.RowIndex).Cells(1).Value
            currentriderteam = ridergridview.Rows(e.RowIndex).Cells(sglobals.riderteamcol).Value
            ' Columns 2 to 21 react, and n/a cells ignore the click.
            If e.ColumnIndex > 1 And e.ColumnIndex < 22 And ridergridview.Rows(I).Cells(e.ColumnIndex).Value <> "n/a" Then
                'Find the row of teamgrid
                For J = 0 To teamgridview.RowCount - 1
                    If teamgridview.Rows(J).Cells(sglobals.teamcodecol).Value = currentriderteam Then
                        teamrow = J
                    End If
                Next
                'find the row from teamavail
                For J = 0 To UBound(SeniorMultiDivisionMultiRing.teamavail)
                    If SeniorMultiDivisionMultiRing.teamavail(J).teamcode = ridergridview.Rows(e.RowIndex).Cells(sglobals.riderteamcol).Value Then
                        ridercount = J
                    End If
                Next
                'check to see if partner list box is visible
                If partnerlst.Visible = True Then partnerlst.Visible = False
                Select Case e.ColumnIndex
                    Case sglobals.dualridernumber
                        ' Dual mark rules as in the junior handler: offered only when the cell is
                        ' open and no row already names this rider as partner; candidates are
                        ' same-team riders who are not already a partner and have no dual mark.
                        If ridergridview.Rows(e.RowIndex).Cells(sglobals.dualridernumber).Value <> "n/a" And ridergridview.Rows(e.RowIndex).Cells(sglobals.dualridernumber).Value <> "X" Then
                            Dim riderfoundinpartner As Boolean = False
                            For J = 0 To ridergridview.Rows.Count - 1
                                If ridergridview.Rows(e.RowIndex).Cells(1).Value = ridergridview.Rows(J).Cells(sglobals.partnernumber).Value Then
                                    riderfoundinpartner = True
                                End If
                            Next
                            If riderfoundinpartner = False Then
                                partnerlst.Refresh()
                                partnerlst.ClearSelected()
                                partnerlst.Items.Clear()
                                partnerlst.Visible = True
                                I = e.RowIndex
                                ridergridview.Rows(I).Cells(sglobals.dualridernumber).Value = "X"
                                For x = 0 To ridergridview.RowCount - 1
                                    If currentriderteam = ridergridview.Rows(x).Cells(sglobals.riderteamcol).Value Then
                                        'Check to see if the rider was previously selected.
                                        For J = 0 To ridergridview.RowCount - 1
                                            If ridergridview.Rows(x).Cells(1).Value = ridergridview.Rows(J).Cells(sglobals.partnernumber).Value Then
                                                Exit For
                                            ElseIf ridergridview.Rows(x).Cells(sglobals.dualridernumber).Value = "X" Then
                                                Exit For
                                            End If
                                        Next
                                        If J >= ridergridview.RowCount Then
                                            partnerlst.Items.Add(ridergridview.Rows(x).Cells(1).Value)
                                        End If
                                    End If
                                Next
                                If partnerlst.Items.Count = 0 Then
                                    partnerlst.Visible = False
                                End If
                            End If
                        ElseIf e.ColumnIndex = sglobals.dualridernumber Then
                            ' For a dual cell already X, the mark and partner are cleared; the
                            ' slot cell is then rewritten by calculatesriderslots unless the cap
                            ' is exceeded.
                            If ridergridview.Rows(e.RowIndex).Cells(sglobals.dualridernumber).Value = "X" Then
                                I = e.RowIndex
                                ridergridview.Rows(I).Cells(sglobals.dualridernumber).Value = ""
                                ridergridview.Rows(I).Cells(sglobals.partnernumber).Value = ""
                                ridergridview.Rows(I).Cells(sglobals.slotnumber).Value = Str(CInt(ridergridview.Rows(e.RowIndex).Cells(sglobals.slotnumber).Value) + 1)
                                teamgridview.Refresh()
                            End If
                        End If
                    Case sglobals.partnernumber
                        If ridergridview.Rows(e.RowIndex).Cells(sglobals.dualridernumber).Value = "X" Then
                            partnerlst.Refresh()
                            partnerlst.ClearSelected()
                            partnerlst.Items.Clear()
                            partnerlst.Visible = True
                            I = e.RowIndex
                            For x = 0 To ridergridview.RowCount - 1
                                If currentriderteam = ridergridview.Rows(x).Cells(sglobals.riderteamcol).Value And ridernumber <> ridergridview.Rows(x).Cells(1).Value Then
                                    'Check to see if the rider was previously selected.
                                    For J = 0 To ridergridview.RowCount - 1
                                        If ridergridview.Rows(x).Cells(1).Value = ridergridview.Rows(J).Cells(sglobals.partnernumber).Value Then
                                            Exit For
                                        ElseIf ridergridview.Rows(x).Cells(sglobals.dualridernumber).Value = "X" Then
                                            Exit For
                                        End If

                                    Next
                                    If J >= ridergridview.RowCount Then
                                        partnerlst.Items.Add(ridergridview.Rows(x).Cells(1).Value)
                                    End If
                                End If
                            Next
                            If partnerlst.Items.Count = 0 Then
                                partnerlst.Visible = False
                            End If
                        End If
                    Case Else
                        If ridergridview.Rows(I).Cells(e.ColumnIndex).Value = "X" Or ridergridview.Rows(I).Cells(e.ColumnIndex).Value = "n/a" Then
                            'Value = X so set it to blank to uncheck it
                            ridergridview.Rows(I).Cells(e.ColumnIndex).Value = ""
                        ElseIf ridergridview.Rows(I).Cells(e.ColumnIndex).Value = "" Then
                            'Value = blank so set it to x to check it
                            ridergridview.Rows(I).Cells(e.ColumnIndex).Value = "X"
                        End If
                End Select
                ' A dual mark with no partner named and no open list to choose from is removed.
                If ridergridview.Rows(I).Cells(sglobals.dualridernumber).Value = "X" And ridergridview.Rows(I).Cells(sglobals.partnernumber).Value = "" And partnerlst.Visible = False Then
                    'Dual rider is checked but partner is not selected.
                    ridergridview.Rows(e.RowIndex).Cells(sglobals.dualridernumber).Value = ""
                End If
                'Call the function to calculate teams slots left
                calcriderslots = calculatesriderslots(ridergridview, e.RowIndex, ridercount)
                If calcriderslots = True Then
                    'Show message too many entries
                    msg = ridergridview.Rows(e.RowIndex).Cells(1).Value & " has too many entries "
                    MsgBox(msg, MsgBoxStyle.Critical, " Too Many Entries ")
                    ridergridview.Rows(I).Cells(e.ColumnIndex).Value = ""
                    ridergridview.Refresh()
                    partnerlst.Visible = False
                    Exit Sub
                Else
                    calcteamslots = calculatesteamslots(ridergridview, teamgridview, e.ColumnIndex, e.RowIndex, ridernumber, currentriderteam, ridercount, teamrow)
                    If calcteamslots = True Then
                        'Show message too many entries
                        msg = teamgridview.Rows(teamrow).Cells(0).Value & " has too many entries in a class"
                        MsgBox(msg, MsgBoxStyle.Critical, " Too Many Entries in class")
                        ridergridview.Rows(I).Cells(e.ColumnIndex).Value = ""
                        ' The slot count written by calculatesriderslots included the rejected
                        ' mark, so it is lowered by one; the team total then gets back the one
                        ' calculatesteamslots took off.
                        ridergridview.Rows(I).Cells(sglobals.slotnumber).Value -= 1
                        ridergridview.Refresh()
                        teamgridview.Rows(teamrow).Cells(sglobals.teamslotsmax).Value += 1
                        teamgridview.Refresh()
                        partnerlst.Visible = False
                        Exit Sub
                    End If
                End If
            End If
        End If
    End Sub
#End Region
    ''' <summary>
    ''' Only a box with a selection is rebuilt: "9th Place" is shown as "HM"; when the previous box
    ''' does not read "Tied" the new list offers the place and "Tied", otherwise only the place, and
    ''' the place is selected in both cases.
    ''' </summary>
    Public Sub changeposition(ByRef incombobox As ComboBox, lastcombobox As ComboBox, ByVal placest As String, ByVal district As String)
        If Not incombobox.SelectedIndex = -1 Then
            If placest = "9th Place" Then placest = "HM"
            If Not lastcombobox.Text.ToString = "Tied" Then
                ' Clearing the items drops the selection, so index 0 is selected again afterwards.
                incombobox.Items.Clear()
                incombobox.Items.Add(placest)
                incombobox.Items.Add("Tied")
                incombobox.SelectedIndex = 0
            Else
                incombobox.Items.Clear()
                incombobox.Items.Add(placest)
                incombobox.SelectedIndex = 0
            End If
        End If

    End Sub
    ''' <summary>
    ''' Restores a placing combo box to its full choice of place and "Tied", with "9th Place" shown
    ''' as "HM" and the place selected.
    ''' </summary>
    Public Sub resetcombo(ByRef incombobox As ComboBox, ByVal placest As String, ByVal district As String)
        If placest = "9th Place" Then placest = "HM"
        incombobox.Items.Clear()
        incombobox.Items.Add(placest)
        incombobox.Items.Add("Tied")
        incombobox.SelectedIndex = 0
    End Sub
End Module
