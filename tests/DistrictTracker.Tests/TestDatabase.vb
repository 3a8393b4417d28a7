<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Points the program at a new database made from District.sql, as the build makes it.</summary>
Public Module TestDatabase
    Public Sub Fresh()
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "district-" & Guid.NewGuid().ToString("N") & ".sdf")
        Dim sqlite = Process.Start(New ProcessStartInfo("sqlite3", path) With {.RedirectStandardInput = True, .UseShellExecute = False})
        sqlite.StandardInput.Write(File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "District.sql")))
        sqlite.StandardInput.Close()
        sqlite.WaitForExit()
        SqlConnectionSt = "Data Source=" & path
        Dim folder = IO.Path.Combine(IO.Path.GetTempPath(), "district-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(IO.Path.Combine(folder, "forms"))
        Directory.CreateDirectory(IO.Path.Combine(folder, "labelfiles", "Senior"))
        Directory.SetCurrentDirectory(folder)
        DistrictTracker.loadcurrentmeet()
        DistrictNumber = "4"
        ReDim randomevents(25)
        dontrider = False
    End Sub

    ''' <summary>
    ''' Makes the current meet (meet number "type-2", rings 2) with two teams, the riders in
    ''' TblPerson, and each rider entered in the given classes in one ring (0 for none yet). A
    ''' rider is "number lastname teamcode ring class class ...". Then loads it as the start form does.
    ''' </summary>
    Public Sub CurrentMeet(ByVal typeofmeet As String, ParamArray riders() As String)
        insertmeetschedule(New schedule With {.DistrictNumber = "4", .MeetNumber = typeofmeet & "-2", .MeetDate = "3/14/2027", .NumberofRings = 4,
                                              .StandardOrModified = "Standard", .TypeofMeet = typeofmeet, .Currentmeet = "YES"})
        ' Team names hold the meet type, as the lists of a meet's teams look for it in them.
        sqlcallsadmin.AddTeam("Valley " & typeofmeet, "3", "A", "4")
        sqlcallsadmin.AddTeam("Blue Ridge " & typeofmeet, "5", "B", "4")
        For Each line In riders
            Dim parts = line.Split(" "c)
            sqlcallsadmin.addarider(New rider With {.FirstName = "F" & parts(0), .LastName = parts(1), .RiderNumber = parts(0), .TeamCode = parts(2), .Grade = typeofmeet, .district = "4"})
            Dim entry = NewRider(typeofmeet & "-2", parts(0), parts(1), typeofmeet, parts(2))
            entry.teamname = If(parts(2) = "3", "Valley ", "Blue Ridge ") & typeofmeet
            entry.teamdivision = If(parts(2) = "3", "A", "B")
            For k = 1 To 20
                entry.classring(k) = If(parts(3) = "0", "", parts(3))
            Next
            For Each classnumber In parts.Skip(4)
                entry.classes(CInt(classnumber)) = "X"
            Next
            schedulesqlcalls.insertmeetrider(entry)
        Next
        DistrictTracker.loadcurrentmeet()
    End Sub

    ''' <summary>A meet rider with the class arrays the data routines index.</summary>
    Public Function NewRider(meet As String, number As String, lastname As String, grade As String, teamcode As String) As meetrider
        Dim rider As New meetrider With {.meet = meet, .ridernumber = number, .lastname = lastname, .grade = grade,
                                         .eventtype = grade, .teamcode = teamcode}
        ReDim rider.classes(25)
        ReDim rider.classring(25)
        Return rider
    End Function
End Module
