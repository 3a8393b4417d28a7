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
    End Sub

    Public Sub createsrEndofSeason()
    End Sub

    Public Sub createSrteamstandings(sw As System.IO.StreamWriter, allclasses() As individualmeet, bestteamstanding(,,) As scoring, division As String)
    End Sub

    Public Sub getscoringforindividuals(bestteamstanding(,,) As scoring, ByRef indtigstanding() As individteam, meet As Integer)
    End Sub

    Public Sub getscoringforteams(indtigstanding() As individteam, meet As Integer, ByRef teamresults() As teamscore, allteams() As team)
    End Sub
End Module
