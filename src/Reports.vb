' A form that loads the current meet's teams and riders when it is built, then makes report and
' form files on button clicks, showing each result in TextBox2. The constructor fills the shared
' MeetTeams and MeetRiders arrays and flattens the riders into riderorder through makeriderorder.
' createclassSheets rebuilds riderorder, then groups it by ring and class into per-class sheets,
' using jclasses or sclasses for the class names and randomevents for the running order. Most
' buttons choose the junior or senior generator by testing currentmeet.TypeofMeet against
' "Junior", and any other value takes the senior path. Some buttons then open the generated page
' from the forms folder.
Imports System
Imports System.IO

Public Class Reports
    Public Shared copies As Integer

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Dim indx As Integer
        ' Fills the meet text, clears the status box that every button later writes to, and clears
        ' the creation-date box before it is reloaded.
        TextBox1.Text = DistrictTracker.Meettext
        TextBox2.Text = ""
        TextBox5.Text = ""
        ' The path is relative, so it resolves against the current directory. Only the first line
        ' of the file is shown, and if the file is absent TextBox5 stays empty.
        If File.Exists("forms/CreateDate.txt") Then
            Dim objReader2 As StreamReader = New StreamReader("forms/CreateDate.txt")
            TextBox5.Text = objReader2.ReadLine()
            objReader2.Close()
        End If

        'get division teams
        Try
            ' AllTeams starts with 11 slots (0 to 10) before getallteams fills it, so the copy
            ' loop below runs over whatever bound the array has after that call.
            ReDim AllTeams(10)
            sqlcallsadmin.getallteams(AllTeams)
            For indx = 0 To UBound(AllTeams)
                ' Each team is copied into the shared MeetTeams array with its rider-available
                ' count and meet total reset to zero, so counts left from an earlier meet do not
                ' carry over.
                MeetTeams(indx).teamdivision = AllTeams(indx).teamdivision
                MeetTeams(indx).teamname = AllTeams(indx).teamname
                MeetTeams(indx).teamcode = AllTeams(indx).teamcode
                MeetTeams(indx).numberridersavailable = 0
                MeetTeams(indx).meettotal = 0
                ' MeetTeams grows before it is full. With slots 0 to 10, at indx 10 the test 10 >
                ' 9 holds and the array becomes 0 to 20, so the next index always fits.
                If indx > UBound(MeetTeams) - 1 Then
                    ReDim Preserve MeetTeams(indx + 10)
                End If
            Next
            ' AllTeams is cut back to 11 slots once copied. MeetRiders is reset to 11 riders, each
            ' given 26 class and ring slots (0 to 25), which matches the range makeriderorder
            ' walks.
            ReDim AllTeams(10)
            ReDim MeetRiders(10)
            For indx = 0 To UBound(MeetRiders)
                ReDim MeetRiders(indx).classes(25)
                ReDim MeetRiders(indx).classring(25)
            Next
            ' Loads this meet's riders for its meet type into MeetRiders. Later steps treat a
            ' blank lastname as an unused slot.
            schedulesqlcalls.getMeetRiders(currentmeet.MeetNumber, MeetRiders, currentmeet.TypeofMeet)
            For indx = 0 To UBound(MeetRiders)
                If MeetRiders(indx).lastname <> "" Then
                    ' Called only for filled slots, passing the rider's number together with the
                    ' lastname and grade fields of the same entry.
                    sqlcallsadmin.getridersname(MeetRiders(indx).ridernumber, MeetRiders(indx).lastname, MeetRiders(indx).grade)
                End If
            Next
            ' riderorder must exist before the class or judge sheets are built from it.
            ' createclassSheets runs this again itself.
            makeriderorder()
        Catch ex As Exception
            ' Any failure while loading teams or riders is rethrown as a new exception whose
            ' message carries the original message, so the form is not built.
            Throw New Exception("There was an error in getallridernumbers.  The error was " & ex.Message)
        End Try

    End Sub

    Private Sub DoneBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoneBtn.Click
        ' Both the Done and Cancel buttons dispose the form and then close it. Neither saves
        ' anything.
        Me.Dispose()
        Me.Close()
    End Sub

    Private Sub DisplayFormbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisplayFormbtn.Click
        ' Opens AvailableForms modally, so this form waits until that dialog is closed.
        AvailableForms.ShowDialog()
    End Sub

    Private Sub Cancelbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancelbtn.Click
        Me.Dispose()
        Me.Close()
    End Sub

    Private Sub RiderEval_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateEvalbtn.Click
        ' Makes the rider evaluation form, which is the same for junior and senior meets.
        commonreport.createRiderEval()
        TextBox2.Text = "Rider Evaluation form have been created"

    End Sub


    Private Sub CreateSrJudgebtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' This handler has no Handles clause, so nothing in this form wires it to a button. It
        ' only shows a message.
        MsgBox("in progess of being coded", MsgBoxStyle.OkOnly, "in Progress")


    End Sub

    Private Sub CreateSlotbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateSlotbtn.Click
        Dim ans As MsgBoxResult
        ' Asks for confirmation because the slot forms are recreated. Choosing No leaves the files
        ' and both text boxes unchanged.
        ans = MsgBox("do you want to recreate the slot Forms?", MsgBoxStyle.YesNo, "Create Slot Forms")
        If ans = vbYes Then
            If currentmeet.TypeofMeet = "Junior" Then
                JrMiscForms.createjuniorslotform()
                TextBox2.Text = "Junior Slot Forms have been created"
            Else
                srMiscForms.createseniorslotform()
                TextBox2.Text = "Senior Slot Forms have been created"
            End If
            ' After the slot forms are made, the first line of CreateDate.txt is read again, so
            ' TextBox5 shows the file's contents as they are now.
            If File.Exists("forms/CreateDate.txt") Then
                Dim objReader2 As StreamReader = New StreamReader("forms/CreateDate.txt")
                TextBox5.Text = objReader2.ReadLine()
                objReader2.Close()
            End If
        Else
            Exit Sub
        End If
    End Sub

    Private Sub CreateAllIdivResultBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateAllIdivResultBtn.Click

        ' Picks the junior or senior results generator. The branch message is then replaced by the
        ' general message set after the If block.
        If currentmeet.TypeofMeet = "Junior" Then
            JrMiscForms.createJrIndvidualResults()
            TextBox2.Text = "Junior Individual Results have been created"
        Else
            srMiscForms.createSrIndvidualResults()
            TextBox2.Text = "Senior Individual Results have been created"
        End If
        TextBox2.Text = "Individual Results have been created"
    End Sub

    Private Sub CreateJrAllEvenTeamStadbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateAllEvenTeamStadbtn.Click
        Dim myStream As Stream = Nothing
        Dim dir As String
        ' The current directory is taken before the report is written and is used to build the
        ' absolute path that Process.Start is given.
        dir = Directory.GetCurrentDirectory

        ' Writes the team standings page, then opens it with the program the system links to .htm
        ' files. If the page is missing, the handler returns without a message.
        commonreport.createteamstandings()
        TextBox2.Text = " Team Standings form have been created"

        Try
            If File.Exists(dir + "\forms\Misc\TeamStandings.htm") Then
                Process.Start(dir + "\forms\Misc\TeamStandings.htm")
            Else
                Exit Sub
            End If

        Catch Excpt As Exception
            ' Only a failure to open the page is reported here. Exceptions thrown by
            ' createteamstandings happen before the Try and are not caught by this block.
            MessageBox.Show("Cannot read file from disk. Original error: " & Excpt.Message)
        Finally
            ' Check this again, since we need to make sure we didn't throw an exception on open.
            If (myStream IsNot Nothing) Then
                myStream.Close()
            End If
        End Try
    End Sub

    Private Sub CreateJrEndofSeasonResults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateJrEndofSeasonResults.Click
        Dim dir As String
        dir = Directory.GetCurrentDirectory
        ' Builds the junior end-of-season page under forms\jrrpts, then opens it if present, in
        ' the same way as the team standings button.
        JrMiscForms.createjrEndofSeason()
        TextBox2.Text = "Junior End of Season Results have been created"

        Try
            If File.Exists(dir + "\forms\jrrpts\EndofSeasonrpts.htm") Then
                Process.Start(dir + "\forms\jrrpts\EndofSeasonrpts.htm")
            Else
                Exit Sub
            End If

        Catch Excpt As Exception
            MessageBox.Show("Cannot read file from disk. Original error: " & Excpt.Message)
        Finally

        End Try
    End Sub

    Private Sub CreateSrEndofSeasonResults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateSrEndofSeasonResults.Click
        Dim dir As String
        dir = Directory.GetCurrentDirectory
        ' Builds the senior end-of-season report before the page under forms\srrpts is looked for.
        srMiscForms.createsrEndofSeason()
        TextBox2.Text = "Senior End of Season Results have been created"

        Try
            ' Same open-if-present step, with senior pages under forms\srrpts.
            If File.Exists(dir + "\forms\srrpts\EndofSeasonrpts.htm") Then
                Process.Start(dir + "\forms\srrpts\EndofSeasonrpts.htm")
            Else
                Exit Sub
            End If

        Catch Excpt As Exception
            MessageBox.Show("Cannot read file from disk. Original error: " & Excpt.Message)
        Finally

        End Try
    End Sub

    Private Sub CreatejuniorOverallStandingsBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateJrOverallStandingsBtn.Click
        Dim dir As String
        dir = Directory.GetCurrentDirectory
        ' Builds the junior overall standings, then opens TeamOverallStandings.htm from forms\Misc
        ' if it exists. This path mixes backslashes and forward slashes.
        JrMiscForms.createjuniorOverallStandings()
        TextBox2.Text = " Overall Standing Results have been created"

        Try
            If File.Exists(dir + "\forms/Misc/TeamOverallStandings.htm") Then
                Process.Start(dir + "\forms/Misc/TeamOverallStandings.htm")
            Else
                Exit Sub
            End If

        Catch Excpt As Exception
            MessageBox.Show("Cannot read file from disk. Original error: " & Excpt.Message)
        Finally
        End Try

    End Sub


    Private Sub CreateJudgebtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateJudgebtn.Click
        ' Makes only the judge sheets. The class sheets button also remakes them after its class
        ' sheets.
        createjudgeSheets()
    End Sub


    Private Sub CreateClassbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateClassbtn.Click
        ' Makes the class sheets for the current meet type. This also rebuilds riderorder and the
        ' judge sheets.
        createclassSheets()
    End Sub

    ''' <summary>
    ''' Flattens MeetRiders into riderorder, which the class and judge sheets are built from.
    ''' createclassSheets runs it again, so sheets made after the riders were reloaded (as the
    ''' scheduling screens' Update does) list the riders as saved.
    ''' </summary>
    Sub makeriderorder()
        ' playerscount is both the next free slot in riderorder and, at the end, the number of
        ' entries written. Slots past it stay at their default values.
        Dim playerscount As Integer
        ' riderorder starts with one slot per MeetRiders entry and grows as needed, because a
        ' rider entered in several classes takes one slot per class.
        ReDim riderorder(UBound(MeetRiders))
        playerscount = 0
        For indx = 0 To UBound(MeetRiders)
            If MeetRiders(indx).lastname <> "" Then
                For x = 0 To UBound(MeetRiders(indx).classes)
                    ' One entry is made for each class slot marked "X". For example, a rider with
                    ' "X" in slots 3 and 7 gives two entries, with eventclass 3 and 7 and the ring
                    ' from classring(3) and classring(7).
                    If MeetRiders(indx).classes(x) = "X" Then
                        riderorder(playerscount).ring = MeetRiders(indx).classring(x)
                        riderorder(playerscount).eventclass = x
                        riderorder(playerscount).ridernumber = MeetRiders(indx).ridernumber
                        riderorder(playerscount).teamname = MeetRiders(indx).teamname
                        riderorder(playerscount).teamdivision = MeetRiders(indx).teamdivision
                        riderorder(playerscount).partner = MeetRiders(indx).pairingpartner
                        riderorder(playerscount).ghost = MeetRiders(indx).ghost
                        playerscount += 1
                        ' When the array is full, it grows to playerscount + 10. With 11 slots,
                        ' writing the 11th entry makes playerscount 11, so the array becomes 0 to
                        ' 21.
                        If playerscount > UBound(riderorder) Then
                            ReDim Preserve riderorder(playerscount + 10)
                        End If
                    End If
                Next

            End If
        Next
    End Sub

    Public Sub createjudgeSheets()
        If currentmeet.TypeofMeet = "Junior" Then
            ' Judge forms come from the junior class list jclasses or the senior list sclasses,
            ' chosen by meet type.
            JrMiscForms.makejrjudgeforms(jclasses)
            TextBox2.Text = "Judge Sheets for Junior Event have been created"

        Else
            srMiscForms.makesrjudgeforms(sclasses)
            TextBox2.Text = "Judge Sheets for Senior Event have been created"

        End If

    End Sub

    Public Sub createclassSheets()
        Dim x As Integer
        Dim y As Integer
        Dim z As Integer
        Dim classname As String = ""
        Dim classnumber As String = ""
        ' classallriders and the two ordered lists are resized for every class. These starting
        ' sizes are only the first allocation.
        Dim classallriders(100) As Integer
        ' Sheets are made ring by ring for rings "1" to "4". A rider whose ring is anything else
        ' after Trim gets no class sheet.
        Dim ringnumbers() As String = {"1", "2", "3", "4"}
        Dim ridernumbers(10) As Double
        Dim makeform As Boolean = False
        Dim orderedlist(10) As eventorder
        Dim orderedlist2(10) As eventorder

        ' Rebuilding riderorder here means the sheets follow MeetRiders as it is now, not as it
        ' was when the form opened.
        makeriderorder()
        If currentmeet.TypeofMeet = "Junior" Then
            ' Every file in forms/jrclass is removed before the folder is recreated, so sheets
            ' from an earlier run do not stay next to the new ones.
            If System.IO.Directory.Exists("forms/jrclass") Then
                For Each foundFile As String In My.Computer.FileSystem.GetFiles("forms/jrclass",
                    FileIO.SearchOption.SearchTopLevelOnly, "*.*")
                    ' Through FileIO.FileSystem itself: under Mono, My.Computer.FileSystem takes the file for a folder.
                    FileIO.FileSystem.DeleteFile(foundFile, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                Next
            End If
            System.IO.Directory.CreateDirectory("forms/jrclass")
            makeform = False
            ' The outer loop runs over rings and the inner loop over classes, so a sheet is per
            ' class per ring. A class held in two rings gives two sheets.
            For q = 0 To 3
                ReDim orderedlist(10)
                z = 0
                For x = 1 To 25
                    ' Class x in riderorder pairs with jclasses(x - 1). For x = 3 the name comes
                    ' from jclasses(2), and an entry whose eventclass is 0 is never matched here.
                    If jclasses(x - 1).classname <> "" Then
                        For y = 0 To (UBound(riderorder))
                            ' Trim lets a ring stored with spaces, such as " 2", still match
                            ' ringnumbers(q).
                            If riderorder(y).eventclass = x And Trim(riderorder(y).ring) = ringnumbers(q) Then
                                classname = jclasses(x - 1).classname
                                classnumber = jclasses(x - 1).classnumber
                                orderedlist(z).eventclass = riderorder(y).eventclass
                                orderedlist(z).ring = riderorder(y).ring
                                orderedlist(z).ridernumber = riderorder(y).ridernumber
                                orderedlist(z).teamname = riderorder(y).teamname
                                orderedlist(z).teamdivision = riderorder(y).teamdivision
                                orderedlist(z).partner = riderorder(y).partner
                                orderedlist(z).ghost = riderorder(y).ghost
                                makeform = True
                                z += 1
                                ' This grows the list once z passes the top index. With 0 to 10,
                                ' the 11th rider makes z 11 and the list becomes 0 to 21.
                                If z > UBound(orderedlist) Then
                                    ReDim Preserve orderedlist(z + 10)
                                End If
                            End If

                        Next
                        ' randomevents is indexed by the class number x itself, not by x - 1 as
                        ' jclasses is. An "X" in either case picks a random running order.
                        If UCase(randomevents(x).randomyes) = "X" Then
                            ' Only the z riders found are shuffled: GetRandom puts 1 to z in random
                            ' order, and entry n of that order is rider n - 1.
                            ReDim classallriders(z)
                            utilities.GetRandom(1, z, classallriders)
                            ' orderedlist2 has as many slots as orderedlist. Slots past z are
                            ' never filled here and reach the form writer at their default values.
                            ReDim orderedlist2(UBound(orderedlist))
                            For r = 0 To z - 1
                                orderedlist2(r).eventclass = orderedlist(classallriders(r) - 1).eventclass
                                orderedlist2(r).ring = orderedlist(classallriders(r) - 1).ring
                                orderedlist2(r).ridernumber = orderedlist(classallriders(r) - 1).ridernumber
                                orderedlist2(r).teamname = orderedlist(classallriders(r) - 1).teamname
                                orderedlist2(r).teamdivision = orderedlist(classallriders(r) - 1).teamdivision
                                orderedlist2(r).partner = orderedlist(classallriders(r) - 1).partner
                                orderedlist2(r).ghost = orderedlist(classallriders(r) - 1).ghost

                            Next

                        Else
                            ' ridernumbers is one entry shorter than orderedlist, so Array.Sort
                            ' reorders all but the last slot, which is never written here. The
                            ' keys are numbers, so 9 sorts before 12, and blank slots go last.
                            ReDim ridernumbers(UBound(orderedlist) - 1)
                            ' Val reads the leading digits of a rider number, so "12A" sorts as
                            ' 12.
                            For y = 0 To (UBound(ridernumbers))
                                ridernumbers(y) = If(orderedlist(y).ridernumber <> "", Val(orderedlist(y).ridernumber), Double.MaxValue)
                            Next
                            Array.Sort(ridernumbers, orderedlist)
                            ReDim orderedlist2(UBound(orderedlist))
                            ' This copy reuses z, leaving it at UBound(orderedlist) + 1, so in
                            ' this branch only makeform tells the test below whether riders were
                            ' found.
                            For z = 0 To UBound(orderedlist)
                                orderedlist2(z).eventclass = orderedlist(z).eventclass
                                orderedlist2(z).ring = orderedlist(z).ring

                                orderedlist2(z).ridernumber = orderedlist(z).ridernumber
                                orderedlist2(z).teamname = orderedlist(z).teamname
                                orderedlist2(z).teamdivision = orderedlist(z).teamdivision
                                orderedlist2(z).partner = orderedlist(z).partner
                                orderedlist2(z).ghost = orderedlist(z).ghost

                            Next

                        End If
                        ' As in the senior branch, a sheet is written only when a rider of this
                        ' class was found, and the lists are reset for every named class.
                        If (z > 0) And (makeform = True) Then
                            ' The ring is passed as its own argument, so each sheet knows which
                            ' ring it is for.
                            JrMiscForms.createjrclassform(classname, classnumber, currentmeet.TypeofMeet, orderedlist2, (ringnumbers(q)))
                            makeform = False
                        End If
                        ' The list is cut back to 11 slots for the next class, so one large class
                        ' does not enlarge the list for every class after it.
                        ReDim orderedlist(10)

                        z = 0
                        classname = ""
                    End If
                Next
            Next
            ' Judge forms are remade after the class sheets, using the same junior class list.
            JrMiscForms.makejrjudgeforms(jclasses)
            TextBox2.Text = " Class Sheets for Junior Event have been created"
        Else
            ' The senior branch mirrors the junior one, using the forms/srclass folder, sclasses
            ' and the senior form writers.
            If System.IO.Directory.Exists("forms/srclass") Then
                For Each foundFile As String In My.Computer.FileSystem.GetFiles("forms/srclass",
                        FileIO.SearchOption.SearchTopLevelOnly, "*.*")
                    ' Through FileIO.FileSystem itself: under Mono, My.Computer.FileSystem takes the file for a folder.
                    FileIO.FileSystem.DeleteFile(foundFile, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                Next
            End If
            System.IO.Directory.CreateDirectory("forms/srclass")
            ' makeform is not reset at the start of this branch. It starts False from its
            ' declaration and is cleared after each form is written.
            For q = 0 To 3
                ReDim orderedlist(10)
                z = 0
                For x = 1 To 25
                    ' Class x pairs with sclasses(x - 1), as in the junior branch.
                    If sclasses(x - 1).classname <> "" Then

                        For y = 0 To (UBound(riderorder))
                            If riderorder(y).eventclass = x And Trim(riderorder(y).ring) = ringnumbers(q) Then
                                classname = sclasses(x - 1).classname
                                classnumber = sclasses(x - 1).classnumber
                                orderedlist(z).eventclass = riderorder(y).eventclass
                                orderedlist(z).ring = riderorder(y).ring
                                orderedlist(z).ridernumber = riderorder(y).ridernumber
                                orderedlist(z).teamname = riderorder(y).teamname
                                orderedlist(z).teamdivision = riderorder(y).teamdivision
                                orderedlist(z).partner = riderorder(y).partner
                                orderedlist(z).ghost = riderorder(y).ghost
                                makeform = True
                                z += 1
                                ' The senior list grows one rider earlier than the junior one.
                                ' With 0 to 10, z reaching 10 makes it 0 to 20, which keeps the
                                ' last slot free.
                                If z > UBound(orderedlist) - 1 Then
                                    ReDim Preserve orderedlist(z + 10)
                                End If
                            End If

                        Next
                        ' As in the junior branch, randomevents is read at index x.
                        If UCase(randomevents(x).randomyes) = "X" Then
                            ' Only the z riders found are shuffled: GetRandom puts 1 to z in random
                            ' order, and entry n of that order is rider n - 1.
                            ReDim classallriders(z)
                            ' The shuffled order decides which of the z riders found goes into
                            ' each slot of orderedlist2.
                            utilities.GetRandom(1, z, classallriders)
                            ReDim orderedlist2(UBound(orderedlist))
                            For r = 0 To z - 1
                                orderedlist2(r).eventclass = orderedlist(classallriders(r) - 1).eventclass
                                orderedlist2(r).ring = orderedlist(classallriders(r) - 1).ring
                                orderedlist2(r).ridernumber = orderedlist(classallriders(r) - 1).ridernumber
                                orderedlist2(r).teamname = orderedlist(classallriders(r) - 1).teamname
                                orderedlist2(r).teamdivision = orderedlist(classallriders(r) - 1).teamdivision
                                orderedlist2(r).partner = orderedlist(classallriders(r) - 1).partner
                                orderedlist2(r).ghost = orderedlist(classallriders(r) - 1).ghost

                            Next

                        Else
                            ' ridernumbers is one entry shorter than orderedlist, so the sort
                            ' leaves the unused last slot in place. The keys are numbers, so 9
                            ' sorts before 12, and blank slots go last.
                            ReDim ridernumbers(UBound(orderedlist) - 1)
                            For y = 0 To (UBound(ridernumbers))
                                ridernumbers(y) = If(orderedlist(y).ridernumber <> "", Val(orderedlist(y).ridernumber), Double.MaxValue)
                            Next

                            ' Array.Sort reorders orderedlist in step with the numeric keys, so
                            ' each rider stays with its own team, ring and partner data.
                            Array.Sort(ridernumbers, orderedlist)
                            ReDim orderedlist2(UBound(orderedlist))

                            ' As in the junior branch, z ends at UBound(orderedlist) + 1 after
                            ' this copy.
                            For z = 0 To UBound(orderedlist)
                                orderedlist2(z).eventclass = orderedlist(z).eventclass
                                orderedlist2(z).ring = orderedlist(z).ring
                                orderedlist2(z).ridernumber = orderedlist(z).ridernumber
                                orderedlist2(z).teamname = orderedlist(z).teamname
                                orderedlist2(z).teamdivision = orderedlist(z).teamdivision
                                orderedlist2(z).partner = orderedlist(z).partner
                                orderedlist2(z).ghost = orderedlist(z).ghost

                            Next

                        End If
                        If (z > 0) And (makeform = True) Then
                            ' The senior sheet gets the same arguments as the junior one: class
                            ' name, number, meet type, ordered riders and ring.
                            srMiscForms.createsrclassform(classname, classnumber, currentmeet.TypeofMeet, orderedlist2, (ringnumbers(q)))
                            makeform = False
                        End If
                        ReDim orderedlist(10)

                        z = 0
                        classname = ""
                    End If
                Next
            Next

            ' Senior judge forms are rebuilt from sclasses once the class sheets are done.
            srMiscForms.makesrjudgeforms(sclasses)
            TextBox2.Text = " Class Sheets for Senior Event have been created"

        End If
    End Sub

    Public Sub Randomizebtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Randomizebtn.Click
        ' Opens the randomclass dialog modally. randomevents is read only when class sheets are
        ' made, so settings changed there apply to the next class-sheet run.
        randomclass.ShowDialog()
    End Sub

    Private Sub CreateTeamsPresentbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateTeamsPresentbtn.Click
        ' Makes the teams-present form, with no meet-type argument.
        commonreport.createmeetteampresent()
        TextBox2.Text = "Teams Present form have been created"
    End Sub
    Private Sub RiderNumbersAvailbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RiderNumbersAvailbtn.Click

        ' Each of these list reports takes the meet type, so junior and senior meets each get
        ' their own list.
        commonreport.createallridersnumbers(currentmeet.TypeofMeet)
        TextBox2.Text = "Riders Number Available form have been created"
    End Sub
    Private Sub RiderTeamsAvailbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RiderTeamsAvailbtn.Click
        ' Lists riders by team for the current meet type.
        commonreport.createallridersteam(currentmeet.TypeofMeet)
        TextBox2.Text = "Riders Teams Available form have been created"

    End Sub

    Private Sub CreateAllTeamsAvailbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateAllTeamsAvailbtn.Click
        ' Makes the all-teams list for the current meet type.
        commonreport.createallteamsavailable(currentmeet.TypeofMeet)
        TextBox2.Text = "All Teams Available form have been created"
    End Sub

    Private Sub CreateAllCoachesAvailbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateAllCoachesAvailbtn.Click
        ' The status text is set before the report is made, so it is already shown if
        ' createallcoaches fails.
        TextBox2.Text = "All Coaches Available form have been created"
        commonreport.createallcoaches(currentmeet.TypeofMeet)
    End Sub

    Private Sub CreateTopTeambtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateTopTeambtn.Click
        Dim ans As MsgBoxResult
        ' Yes passes True, No passes False. The same status message follows either way.
        ans = MsgBox("With riders incuded?", MsgBoxStyle.YesNo, "Top Teams /Riders")
        If ans = MsgBoxResult.Yes Then
            commonreport.CreateTopTeamStandings(True)
        Else
            commonreport.CreateTopTeamStandings(False)
        End If
        TextBox2.Text = "Top Team Standings Report have been created"

    End Sub

    Private Sub CreateTeamLstbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateTeamLstbtn.Click
        ' Makes the team list, with no meet-type argument.
        commonreport.createteamlist()
        TextBox2.Text = " Team list have been created"

    End Sub

    Private Sub CreateJudgePlaceRpts_Click(sender As Object, e As EventArgs) Handles CreateJudgePlaceRpts.Click
        ' playerlist starts with 46 slots and is filled by getallriders for this meet type before
        ' both placement reports are made.
        Dim playerlist(45) As meetrider
        sqlcallsadmin.getallriders(playerlist, currentmeet.TypeofMeet)

        ' Both reports get the same -1 ids and an empty description, and the list is shared
        ' between the two calls.
        Dim Divisionid As Integer = -1
        Dim Classid As Integer = -1

        Dim Classdescription As String = ""

        commonreport.createspeedreport(playerlist, Classid, Divisionid, Classdescription, currentmeet.TypeofMeet)
        TextBox2.Text = "Judge Placement Reports have been created"

        ' The non-speed report is made after the status message is already shown. Setting
        ' playerlist to Nothing drops this handler's reference to the list.
        commonreport.createnonspeedreport(playerlist, Classid, Divisionid, Classdescription, currentmeet.TypeofMeet)
        playerlist = Nothing
    End Sub
End Class
