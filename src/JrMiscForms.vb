''' <summary>
''' The junior report pages that Reports calls.
''' </summary>
Module JrMiscForms
    Public Sub createjuniorslotform()
    End Sub

    Public Sub createjrclassform(classname As String, classnumber As Integer, typeofmeet As String, orderedlist() As eventorder, ring As Integer)
    End Sub

    Public Sub makejrjudgeforms(classes() As juniorclass)
    End Sub

    Public Sub createJrIndvidualResults()
    End Sub

    Public Sub createjrEndofSeason()
    End Sub

    Public Sub createjuniorOverallStandings()
    End Sub
End Module
