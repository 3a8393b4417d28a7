''' <summary>
''' Imports one team picked on ImportingTeams, whose grid row is in ImportingTeams.importdata:
''' 0 team name, 1 rider count, 2 "X" when the team is already stored, 3 add to existing,
''' 4 Seq, 5 Rand, 6 Comp ("Yes", "No" or "N/A"), 7 the team's code in the file. A new team is
''' stored under a code of its own; the riders and coaches of an existing team join it. Each
''' rider gets a number that no other rider of its grade holds: Comp keeps the file's number when
''' it is free, the others are numbered in sequence (Seq) or in random order (Rand).
''' </summary>
Public Class RiderNumberAssignment

    Private Sub RiderNumberAssignment_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim importdata() As String = ImportingTeams.importdata
        TextBox1.Text = importdata(0)
        StoredRiders.Rows.Clear()
        ImportRiders.Rows.Clear()
        Dim teamcode As String = ""
        If importdata(2) = "X" Then
            sqlcallsadmin.getoneteamcode(importdata(0), teamcode)
            sqlcallsadmin.getteamriders(teamcode, StoredRiders)
        End If
        For Each rider In ImportingTeams.importriders
            If rider.TeamCode = importdata(7) And rider.LastName <> "" Then
                ImportRiders.Rows.Add(rider.LastName & "," & rider.FirstName, rider.Grade, rider.RiderNumber, "")
            End If
        Next
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Dim importdata() As String = ImportingTeams.importdata
        Dim teamcode As String = ""
        Dim taken As Integer = 0
        If importdata(2) = "X" Then
            sqlcallsadmin.getoneteamcode(importdata(0), teamcode)
        Else
            sqlcallsadmin.getnextteamcode(teamcode)
            sqlcallsadmin.checkteam(importdata(0), teamcode, taken)
            If taken <> 0 Then
                MsgBox("Team " & importdata(0) & " or code " & teamcode & " is already stored", MsgBoxStyle.OkOnly, "Import Teams")
                Exit Sub
            End If
            For Each team In ImportingTeams.importteams
                If team.teamname = importdata(0) And team.originalteamcode = importdata(7) Then
                    sqlcallsadmin.AddTeam(importdata(0), teamcode, team.teamdivision, If(team.teamdistrict <> "", team.teamdistrict, DistrictNumber))
                    Exit For
                End If
            Next
        End If
        For Each coach In ImportingTeams.importcoaches
            If coach.TeamCode = importdata(7) And coach.LastName <> "" Then
                coach.TeamCode = teamcode
                sqlcallsadmin.addacoach(coach)
            End If
        Next

        ' Numbers are handed out from this list: 1 upward for Seq, or every number up to the
        ' riders stored plus the riders imported, shuffled, for Rand, so enough are always free.
        Dim ridercount As Integer
        sqlcallsadmin.getridercount(ridercount)
        Dim numbers(ridercount + ImportRiders.Rows.Count) As Integer
        If importdata(5) = "Yes" Then
            utilities.GetRandom(1, UBound(numbers), numbers)
        Else
            For i = 0 To UBound(numbers)
                numbers(i) = i + 1
            Next
        End If
        Dim row As Integer = 0
        For Each rider In ImportingTeams.importriders
            If rider.TeamCode = importdata(7) And rider.LastName <> "" Then
                rider.TeamCode = teamcode
                placerider(rider, importdata(2) = "X" Or importdata(6) = "Yes", numbers)
                ImportRiders.Rows(row).Cells(3).Value = rider.RiderNumber
                row += 1
            End If
        Next
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Stores one rider. A rider already on the team under the same name and grade is left as it
    ''' is stored, under its stored number. Any other rider keeps the file's number when keepnumber
    ''' is set and the number is free in its grade, and otherwise takes the first free number of
    ''' the list.
    ''' </summary>
    Sub placerider(ByRef rider As rider, ByVal keepnumber As Boolean, ByVal numbers() As Integer)
        For Each stored As DataGridViewRow In StoredRiders.Rows
            If stored.Cells(0).Value = rider.LastName And stored.Cells(1).Value = rider.FirstName And stored.Cells(3).Value = rider.Grade Then
                rider.RiderNumber = stored.Cells(2).Value
                Exit Sub
            End If
        Next
        If Not keepnumber Or rider.RiderNumber = "" OrElse Not sqlcallsadmin.checkonerider(rider.RiderNumber, rider.Grade) Then
            For Each number In numbers
                If sqlcallsadmin.checkonerider(CStr(number), rider.Grade) Then
                    rider.RiderNumber = CStr(number)
                    Exit For
                End If
            Next
        End If
        sqlcallsadmin.addarider(rider)
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
