''' <summary>
''' Public integer settings in runs of consecutive values, plus two record structures for teams; the
''' fields are instance members, not Shared, so each instance holds its own changeable copy.
''' </summary>
Public Class jclassglobals
    Public saddleequit As Integer = 5
    Public saddlepattern As Integer = 6
    Public englishetrot As Integer = 7
    Public huntseat As Integer = 8
    Public ebareback As Integer = 9
    Public equitOverFences As Integer = 10
    Public westernetrot As Integer = 11
    Public westerne As Integer = 12
    Public westernriding As Integer = 13
    Public westernbareback As Integer = 14

    Public dualridernumber As Integer = 19
    Public partnernumber As Integer = 20
    Public slotnumber As Integer = 21

    Public riderteamcol As Integer = 23
    Public teamslotsmax As Integer = 20
    Public teamcodecol As Integer = 21

    Structure teamavailable
        Dim teamcode As String
        Dim ridersavailable As String
        Dim ridermaxslots As String
        Dim teamdivision As String
        Dim teammaxslots As String
    End Structure

    Structure teamentrys
        Dim teamcode As String
        ''' <summary>
        ''' Starts as Nothing in a new structure, so size it with ReDim before indexing.
        ''' </summary>
        Dim teamslotsavail() As Integer
    End Structure
End Class
