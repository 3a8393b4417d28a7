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
