''' <summary>
''' The records the program passes between its screens, its reports and the database routines.
''' </summary>
Public Module Districtglobals
    ''' <summary>
    ''' Connection string for a District.sdf file, found relative to the current directory.
    ''' </summary>
    Public SqlConnectionSt As String = "Data Source=District.sdf"
    Public dontask As Boolean

    ''' <summary>
    ''' One meet of the schedule. loadcurrentmeet takes as current the meet whose Currentmeet trims
    ''' to YES; if several do, the last one read wins. Entries with a blank MeetNumber are left out
    ''' of the season standings.
    ''' </summary>
    Structure schedule
        Dim DistrictNumber As String
        Dim DateScheduled As String
        Dim MeetDate As String
        Dim MeetNumber As String
        Dim NumberofRings As Integer
        Dim StandardOrModified As String
        Dim DateChanged As String
        Dim DividedByDivisions As String
        Dim MaxpointsForFirst As Integer
        ''' <summary>
        ''' Junior opens the junior screens; DistrictTracker opens the senior ones for any other
        ''' value.
        ''' </summary>
        Dim TypeofMeet As String
        Dim Currentmeet As String
        Dim DateScored As String
    End Structure

    ''' <summary>
    ''' teamhasriders matches teamcode against the riders' teamcode; a blank code never matches.
    ''' </summary>
    Structure team
        Dim teamname As String
        Dim teamcode As String
        Dim teamdivision As String
        Dim teamdistrict As String
        Dim originalteamcode As String
        Dim ring As String
        Dim numberridersavailable As Integer
        Dim meettotal As Double
    End Structure

    Structure rider
        Dim FirstName As String
        Dim LastName As String
        Dim RiderNumber As String
        Dim Address As String
        Dim City As String
        Dim State As String
        Dim Zip As String
        Dim PrimaryPhone As String
        Dim SecondaryPhone As String
        Dim Grade As String
        Dim email As String
        Dim TeamCode As String
        Dim district As String
        Dim team As String
    End Structure

    Structure coach
        Dim FirstName As String
        Dim LastName As String
        Dim Position As String
        Dim Address As String
        Dim City As String
        Dim State As String
        Dim Zip As String
        Dim PrimaryPhone As String
        Dim SecondaryPhone As String
        Dim Email As String
        Dim TeamCode As String
        Dim District As String
        Dim team As String
    End Structure

    Structure horse
        Dim RiderNumber As String
        Dim Teamcode As String
        Dim Teamname As String
        Dim Name As String
        Dim Registration As String
    End Structure

    Structure Judge
        Dim JudgeId As String
        Dim FirstName As String
        Dim LastName As String
        Dim Address As String
        Dim City As String
        Dim Zip As String
        Dim PrimaryPhone As String
        Dim Email As String
        Dim memo As String
    End Structure

    ''' <summary>
    ''' One rider in one meet. classes and classring have no size here; Load, loadmeetriders and
    ''' OK_Button_Click ReDim them to 26 slots (0 to 25) before use.
    ''' </summary>
    Structure meetrider
        Dim meet As String
        Dim meetdate As String
        Dim ridernumber As String
        Dim lastname As String
        Dim firstname As String
        Dim grade As String
        Dim eventtype As String
        Dim teamcode As String
        Dim teamname As String
        Dim teamdivision As String
        Dim pairingpartner As String
        Dim pairingposition As String
        Dim ghost As String
        Dim numberevents As String
        Dim eventtotalpoints As String
        ''' <summary>
        ''' X marks a rider who is left off the slot forms.
        ''' </summary>
        Dim notavailable As String
        Dim District As String
        ''' <summary>
        ''' On slot forms, classes(i + 1) is "X" when the rider is entered in the class at index i
        ''' of the class list, so slot 0 is unused there; class list index 2, for example, reads
        ''' classes(3).
        ''' </summary>
        Dim classes() As String
        Dim classring() As String
    End Structure

    Structure seniorclass
        Dim classnumber As String
        Dim classname As String
        ''' <summary>
        ''' Slots each team has in the class. Slots left is this less the team's riders marked X, so
        ''' 3 entries with 1 used leaves 2.
        ''' </summary>
        Dim numberentries As Integer
        Dim picname As String
        ''' <summary>
        ''' Full path of the class picture: picname under labelfiles for juniors, and under
        ''' labelfiles/Senior for seniors.
        ''' </summary>
        Dim screenname As String
        Dim modifiedorder As String
        Dim standardorder As String
    End Structure

    Structure juniorclass
        Dim classnumber As String
        Dim classname As String
        Dim numberentries As Integer
        Dim picname As String
        Dim screenname As String
        Dim ghost As String
        Dim modifiedorder As String
        Dim standardorder As String
    End Structure

    Structure teamring
        Dim teamcode As String
        Dim teamname As String
        Dim teamdivision As String
        Dim ring As String
    End Structure

    Structure scoring
        Dim MeetNumber As String
        Dim classnumber As String
        Dim division As String
        Dim judgenumber As String
        Dim divisionname As String
        Dim RiderNumber() As String
        Dim entryplace() As String
        Dim entrytied() As String
        Dim entrypoints() As String
        Dim entrytime() As String
        Dim entrypenalty() As String
        Dim entrytotaltime() As String
    End Structure

    Structure individualmeet
        Dim ridernumber As String
        Dim lastname As String
        Dim teamname As String
        Dim teamdivision As String
        Dim teamcode As String
        Dim meet As String
    End Structure

    Structure individclass
        Dim ridernumber() As String
        Dim ridertotal() As String
    End Structure

    Structure eventorder
        ''' <summary>
        ''' 1-based class number. writejudgeforms matches class x to the entry at classes(x - 1).
        ''' </summary>
        Dim eventclass As Integer
        Dim ring As String
        ''' <summary>
        ''' Entries with a blank rider number are left off class and judge sheets.
        ''' </summary>
        Dim ridernumber As String
        Dim teamname As String
        ''' <summary>
        ''' Division letter A to D; judge sheets are split by it.
        ''' </summary>
        Dim teamdivision As String
        Dim partner As String
        Dim ghost As String
    End Structure

    Structure randomevent
        Dim randomyes As String
    End Structure
End Module
