''' <summary>
''' The senior twin of jclassglobals: column indexes of the senior grids, which have one class
''' column fewer than the junior ones.
''' </summary>
Public Class sclassglobals
    Public dualridernumber As Integer = 18
    Public partnernumber As Integer = 19
    Public slotnumber As Integer = 20

    Public riderteamcol As Integer = 22
    Public teamslotsmax As Integer = 19
    Public teamcodecol As Integer = 20

    Structure teamavailable
        Dim teamcode As String
        Dim ridersavailable As String
        Dim ridermaxslots As String
        Dim teamdivision As String
        Dim teammaxslots As String
    End Structure

    Structure teamentrys
        Dim teamcode As String
        Dim teamslotsavail() As Integer
    End Structure
End Class
