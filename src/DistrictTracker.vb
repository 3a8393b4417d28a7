''' <summary>
''' The start form. It holds the program's shared state, loads the current meet at start and opens
''' the other screens.
''' </summary>
Public Class DistrictTracker
    Public Shared meetschedule() As Districtglobals.schedule
    Public Shared currentmeet As Districtglobals.schedule
    Public Shared Meettext As String = ""
    Public Shared DistrictNumber As String = ""
    Public Shared MeetTeams(10) As Districtglobals.team
    Public Shared AllTeams(10) As Districtglobals.team
    Public Shared MeetRiders(10) As Districtglobals.meetrider
    Public Shared riderorder() As Districtglobals.eventorder
    Public Shared jclasses(25) As Districtglobals.juniorclass
    Public Shared sclasses(25) As Districtglobals.seniorclass
    Public Shared randomevents(25) As Districtglobals.randomevent
    Public Shared singleteam(1) As String
    Public Shared dontrider As Boolean

    Private Sub DistrictTracker_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DistrictNumber = My.Settings.DistrictNumber
        loadcurrentmeet()
        TextBox1.Text = Meettext
    End Sub

    ''' <summary>
    ''' Loads the meet schedule, the current meet and its banner text, the class lists in the
    ''' meet's running order, and the meet's teams and riders.
    ''' </summary>
    Public Shared Sub loadcurrentmeet()
        ReDim meetschedule(10)
        retrievemeetscheduling(meetschedule)
        currentmeet = Nothing
        Meettext = " You need to set up a current Meet in Administration " & vbCrLf & "before continuing"
        For Each meet In meetschedule
            If Trim(meet.Currentmeet) = "YES" Then
                currentmeet = meet
                Meettext = "the current " & meet.TypeofMeet & " Meet Scheduled is Meet # " & meet.MeetNumber & " on " & meet.MeetDate
            End If
        Next
        ReDim jclasses(25)
        ReDim sclasses(25)
        getjclasses(jclasses)
        getsclasses(sclasses)
        ' The class pictures the screens show: junior ones in labelfiles, senior ones in its
        ' Senior folder, where JudgeAssignment also finds them.
        For indx = 0 To UBound(jclasses)
            jclasses(indx).screenname = IO.Path.GetFullPath(IO.Path.Combine("labelfiles", jclasses(indx).picname & ""))
        Next
        For indx = 0 To UBound(sclasses)
            sclasses(indx).screenname = IO.Path.GetFullPath(IO.Path.Combine("labelfiles", "Senior", sclasses(indx).picname & ""))
        Next
        ReDim MeetTeams(10)
        getallteams(MeetTeams)
        loadmeetriders()
    End Sub

    ''' <summary>Loads the current meet's riders into MeetRiders, each with its class arrays.</summary>
    Public Shared Sub loadmeetriders()
        ReDim MeetRiders(10)
        For indx = 0 To UBound(MeetRiders)
            ReDim MeetRiders(indx).classes(25)
            ReDim MeetRiders(indx).classring(25)
        Next
        If currentmeet.MeetNumber <> "" Then getMeetRiders(currentmeet.MeetNumber, MeetRiders, currentmeet.TypeofMeet)
    End Sub

    ''' <summary>
    ''' Opens a screen over the opener. Mono leaves the opener disabled when a screen disposes
    ''' itself while it is shown, as several screens do when they close, so it is enabled again.
    ''' </summary>
    Public Shared Sub showscreen(ByVal screen As Form, ByVal opener As Form)
        screen.ShowDialog()
        opener.Enabled = True
    End Sub

    Private Sub Administrationbtn_Click(sender As Object, e As EventArgs) Handles Administrationbtn.Click
        showscreen(Administration, Me)
    End Sub

    ''' <summary>
    ''' Opens the multi-ring scheduling screen for the current meet's type, after offering the
    ''' riders not yet in the meet (getcountsforriders).
    ''' </summary>
    Private Sub Schedulebtn_Click(sender As Object, e As EventArgs) Handles Schedulebtn.Click
        If currentmeet.MeetNumber = "" Then
            MsgBox(Meettext, MsgBoxStyle.OkOnly, "Current Meeting Number ")
            Exit Sub
        End If
        getcountsforriders(currentmeet.TypeofMeet, currentmeet.MeetNumber)
        If currentmeet.TypeofMeet = "Junior" Then
            showscreen(JuniorMultiDivisionMultiRing, Me)
        Else
            showscreen(SeniorMultiDivisionMultiRing, Me)
        End If
    End Sub

    ''' <summary>The teams with riders in the current meet, as OneTeamlst lists them.</summary>
    Dim oneteams(10) As team

    Private Sub OneTeamlst_DropDown(sender As Object, e As EventArgs) Handles OneTeamlst.DropDown
        Dim count As Integer = 0
        ReDim oneteams(UBound(MeetTeams))
        OneTeamlst.Items.Clear()
        For t = 0 To UBound(MeetTeams)
            If teamhasriders(MeetRiders, MeetTeams(t).teamcode) Then
                oneteams(count) = MeetTeams(t)
                OneTeamlst.Items.Add(MeetTeams(t).teamname)
                count = count + 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' Opens the one-team screen for the meet's type with the team picked in OneTeamlst
    ''' (singleteam: its code and name), scheduling it in the ring its riders have.
    ''' </summary>
    Private Sub OneTeambtn_Click(sender As Object, e As EventArgs) Handles OneTeambtn.Click
        If OneTeamlst.SelectedIndex = -1 Then
            MsgBox("Pick a team of the meet first", MsgBoxStyle.OkOnly, "One Team Schedule")
            Exit Sub
        End If
        singleteam(0) = oneteams(OneTeamlst.SelectedIndex).teamcode
        singleteam(1) = oneteams(OneTeamlst.SelectedIndex).teamname
        Dim rings(10) As teamring
        getteamrings(currentmeet.MeetNumber, rings)
        Dim ring As String = Nothing
        For r = 0 To UBound(rings)
            If rings(r).teamcode = singleteam(0) Then
                ring = rings(r).ring
                Exit For
            End If
        Next
        If currentmeet.TypeofMeet = "Junior" Then
            JuniorMultiDivisionMultiRing.currentring = ring
            showscreen(JuniorOneTeam, Me)
        Else
            SeniorMultiDivisionMultiRing.currentring = ring
            showscreen(SeniorOneTeam, Me)
        End If
    End Sub

    Private Sub Reportsbtn_Click(sender As Object, e As EventArgs) Handles Reportsbtn.Click
        showscreen(Reports, Me)
    End Sub

    Private Sub Exitbtn_Click(sender As Object, e As EventArgs) Handles Exitbtn.Click
        Me.Close()
    End Sub
End Class
