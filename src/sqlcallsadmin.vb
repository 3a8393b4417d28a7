Imports DistrictTracker.Districtglobals
Imports System.Text.RegularExpressions
''' <summary>
''' Each routine opens its own connection from SqlConnectionSt and closes it before returning. The
''' Using block disposes the connection even when an exception skips the explicit Close. Errors come
''' back as plain Exception with the routine name in the message, so callers cannot catch
''' SqlCeException from these routines except where Open or ExecuteReader sit outside the Try.
''' </summary>
Module sqlcallsadmin

    ''' <summary>
    ''' Every command parameter in this module goes through here. Nothing and DBNull are stored as
    ''' an empty string, so no routine can write a database NULL through this helper.
    ''' </summary>
    Private Sub addsqlparameter(ByVal sqlcommand As SqlServerCe.SqlCeCommand, ByVal name As String, ByVal value As Object)
        ' The Nothing and DBNull cases are replaced before the conversion below runs, because CStr
        ' cannot convert DBNull and would fail on a value copied straight from a reader column. A
        ' String field the caller never set therefore reaches the database as an empty string. A
        ' column written through this helper is then never seen as null by the IsDBNull tests in
        ' the readers of this module, so the null fallbacks there do not fire for it.
        If value Is Nothing OrElse IsDBNull(value) Then
            value = ""
        End If
        ' Every value is bound as text, whatever its type. An Integer team code or class id of 7
        ' goes in as "7", and the database does any conversion the column needs.
        sqlcommand.Parameters.AddWithValue(name, CStr(value))
    End Sub
    ''' <summary>
    ''' Reads the number of rows in TblTeam into the ByRef teamcount. count(*) yields one row even
    ''' on an empty table, so the read always lands on a value. That is why this routine has no
    ''' no-row message test like the ones checkteam and getoneteamcode depend on. An empty table
    ''' gives 0.
    ''' </summary>
    Sub getteamcount(ByRef teamcount As Integer)
        Dim sqlstr As String = "SELECT  count(*)  FROM TblTeam "
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            ' Open and ExecuteReader run before the Try here, so a failure in either reaches the
            ' caller as the raw SqlCeException, without the wrapped message.
            sqlconnection.Open()
            Dim reader As SqlServerCe.SqlCeDataReader = sqlcommand.ExecuteReader
            Try
                ' The result is cleared before the read, so if the IsDBNull test skips the
                ' assignment the caller gets 0 rather than whatever value it passed in through the
                ' ByRef argument.
                teamcount = 0
                reader.Read()
                If Not IsDBNull(reader.Item(0)) Then
                    ' Item returns Object, and the assignment converts it to Integer at run time.
                    ' The count therefore arrives as a plain Integer, whatever numeric type the
                    ' provider uses for count(*).
                    teamcount = reader.Item(0)
                End If
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in getteamcount.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in getteamcount.  The error was " & ex.Message)
            Finally
                ' The Finally block also runs after either rethrow above. The reader is closed
                ' before the exception leaves and before the Using block disposes the connection
                ' that owns it, so disposal never meets an open reader.
                If Not IsNothing(reader) Then
                    reader.Close()
                End If
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Loads every team into a two-dimensional string array with one column per team: row 0 holds
    ''' the code and row 1 the name, in numeric code order. ReDim Preserve can change only the last
    ''' dimension, and the growth below asks for a first-dimension bound of 2. The caller must
    ''' therefore pass an array whose first dimension already ends at 2, or the first growth throws.
    ''' </summary>
    Sub getteamcodes(ByRef teamcodes(,) As String)

        ' Adding zero makes the sort numeric if the codes are stored as text, so code 10 comes
        ' after 9 rather than after 1.
        Dim sqlstr As String = "SELECT  TeamCode,teamname  FROM TblTeam order by teamcode + 0 asc"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            sqlconnection.Open()
            Dim reader As SqlServerCe.SqlCeDataReader = sqlcommand.ExecuteReader
            Dim counter As Integer = 0
            Try
                Do While reader.Read
                    ' A row with a null code is skipped and uses no column. When the loop ends,
                    ' counter equals the number of teams stored and is also the first unused
                    ' column index.
                    If Not IsDBNull(reader.Item(0)) Then
                        teamcodes(0, counter) = reader.Item(0)
                        teamcodes(1, counter) = reader.Item(1)
                        counter += 1
                        ' The test compares counter with the upper bound of the second dimension.
                        ' For a caller array declared (2, 5), the fifth team makes counter 5,
                        ' which equals the bound, and the array becomes (2, 15). At least one
                        ' column after the last team is therefore left unfilled.
                        If counter >= UBound(teamcodes, 2) Then
                            ReDim Preserve teamcodes(2, counter + 10)
                        End If
                    End If
                Loop
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in getteamcodes.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in getteamcodes..  The error was " & ex.Message)
            Finally
                If Not IsNothing(reader) Then
                    reader.Close()
                End If
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Returns 1 when a team already uses this name or this code, and 0 when neither is taken.
    ''' </summary>
    Sub checkteam(ByVal teamname As String, ByVal teamcode As String, ByRef teamreturn As Integer)
        ' Either match is enough, so a proposed team is reported as taken when only its name or
        ' only its code is already in use. With an existing team Hawks holding code 4, checking
        ' the name Riders with code 4 still finds the Hawks row and returns 1.
        Dim sqlstr As String = "SELECT teamname ,TeamCode  FROM TblTeam where TeamName = @teamname or TeamCode = @teamcode"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            ' Both values go through addsqlparameter, so a Nothing name or code is sent as an
            ' empty string. It then matches any stored team whose name or code is empty, and that
            ' stored row makes the check return 1.
            addsqlparameter(sqlcommand, "@teamname", teamname)
            addsqlparameter(sqlcommand, "@teamcode", teamcode)
            sqlconnection.Open()
            Dim reader As SqlServerCe.SqlCeDataReader = sqlcommand.ExecuteReader
            Try
                reader.Read()
                ' Only the first row that matches on name or code is examined. Any match sets 1,
                ' and no match falls into the catch below and sets 0. If exactly one of the two
                ' columns is null, teamreturn keeps the value the caller passed in.
                If IsDBNull(reader.Item(0)) And IsDBNull(reader.Item(1)) Then
                    ' This branch covers a matching row in which both columns are null. Such a row
                    ' counts as free, the same result as no row at all.
                    teamreturn = 0
                ElseIf Not IsDBNull(reader.Item(0)) And Not IsDBNull(reader.Item(1)) Then
                    teamreturn = 1
                End If
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in checkteam.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                ' A missing row is recognised only by this exact message text, which reading
                ' Item(0) on an empty reader produces. Any other wording is rethrown as an error.
                If ex.Message = "No data exists for the row/column." Then
                    teamreturn = 0
                Else
                    Throw New Exception("There was an error in checkteam..  The error was " & ex.Message)
                End If
            Finally
                If Not IsNothing(reader) Then
                    reader.Close()
                End If
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    ''' <summary>
    ''' An unknown code leaves the reader empty, so reading Item(0) fails and the caller gets an
    ''' exception instead of an empty name.
    ''' </summary>
    Sub getteamname(ByVal teamcode As String, ByRef teamname As String)
        ' The code is compared as text. A caller that passes an Integer, as getriders and
        ' exportallcoaches can, has it converted to its string form first, so 7 is looked up as
        ' "7". If several teams share one code, only the first row read supplies the name.
        Dim sqlstr As String = "SELECT teamname  FROM TblTeam where  TeamCode = @teamcode"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            addsqlparameter(sqlcommand, "@teamcode", teamcode)
            sqlconnection.Open()
            Dim reader As SqlServerCe.SqlCeDataReader = sqlcommand.ExecuteReader
            Try
                reader.Read()
                ' A null stored name leaves teamname untouched. A caller that reuses one variable
                ' across many lookups must clear it before each call, as getridernumbers does, or
                ' a null name would show the previous team's name.
                If Not IsDBNull(reader.Item(0)) Then
                    teamname = reader.Item(0)
                End If
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in getteamname.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in getteamname..  The error was " & ex.Message)
            Finally
                If Not IsNothing(reader) Then
                    reader.Close()
                End If
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    ''' <summary>
    ''' The district is read only when the division is not null.
    ''' </summary>
    Sub getteamdivision(ByVal teamcode As String, ByRef teamdivision As String, ByRef teamdistrict As String)
        ' Division and district come from the same row. An unknown code leaves the reader on no
        ' row, so Item(0) fails and the general catch rethrows the failure with this routine's
        ' name.
        Dim sqlstr As String = "SELECT division ,district FROM TblTeam where  TeamCode = @teamcode"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            addsqlparameter(sqlcommand, "@teamcode", teamcode)
            sqlconnection.Open()
            Dim reader As SqlServerCe.SqlCeDataReader = sqlcommand.ExecuteReader
            Try
                reader.Read()
                If Not IsDBNull(reader.Item(0)) Then
                    teamdivision = reader.Item(0)
                    teamdistrict = reader.Item(1)
                End If
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in getteamdivision.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in getteamdivision..  The error was " & ex.Message)
            Finally
                If Not IsNothing(reader) Then
                    reader.Close()
                End If
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    ''' <summary>
    ''' The caller's array must have at least one slot. Rider and meet totals start at 0 for every
    ''' team loaded.
    ''' </summary>
    Sub getallteams(ByRef allteams() As Districtglobals.team)
        ' Sorting is by name, so index 0 holds the alphabetically first team, not the lowest code.
        ' Callers must not assume that an array position corresponds to a team code.
        Dim sqlstr As String = "SELECT TeamName,TeamCode,Division  FROM TblTeam order by teamname"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            sqlconnection.Open()
            Dim reader As SqlServerCe.SqlCeDataReader = sqlcommand.ExecuteReader
            Dim counter As Integer
            Try
                counter = 0
                Do While reader.Read
                    ' A team whose name is null is skipped and takes no slot, so counter always
                    ' equals the number of teams copied into the array.
                    If Not IsDBNull(reader.Item(0)) Then
                        allteams(counter).teamdivision = reader.Item(2)
                        allteams(counter).teamname = reader.Item(0)
                        allteams(counter).teamcode = reader.Item(1)
                        allteams(counter).numberridersavailable = 0
                        allteams(counter).meettotal = 0
                        counter += 1
                        ' Growth happens once the last slot is filled, so there is room for the
                        ' next row. Slots after the last team are left as they were.
                        If counter > UBound(allteams, 1) Then
                            ReDim Preserve allteams(counter + 10)
                        End If
                    End If
                Loop
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in getallteams.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in getallteams..  The error was " & ex.Message)
            Finally
                If Not IsNothing(reader) Then
                    reader.Close()
                End If
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Builds the next team code as one more than the highest numeric code present. For codes "3",
    ''' "12" and "7", the highest is 12, so "13" is returned.
    ''' </summary>
    Sub getnextteamcode(ByRef teamcode As String)
        ' This local buffer of 51 entries collects every code read, not just the highest. It grows
        ' by eleven whenever its last slot has been filled, so any number of teams fits.
        Dim maxcode(50) As String
        Dim counter As Integer = 0
        Dim max As Integer = 0
        ' The descending order is not relied on. Every code is compared numerically below, so the
        ' maximum comes out the same however the rows arrive.
        Dim sqlstr As String = "SELECT TeamCode FROM TblTeam order by teamcode + 0 Desc"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            sqlconnection.Open()
            Dim reader As SqlServerCe.SqlCeDataReader = sqlcommand.ExecuteReader
            Try

                Do While reader.Read
                    If Not IsDBNull(reader.Item(0)) Then
                        maxcode(counter) = reader.Item(0)
                        counter += 1
                        If counter > UBound(maxcode, 1) Then
                            ReDim Preserve maxcode(counter + 10)
                        End If
                    End If
                Loop
                ' This trims the buffer to counter + 1 entries, which keeps every code read plus
                ' one empty slot at the end.
                ReDim Preserve maxcode(counter)
                ' Sorting orders the entries as text, so "12" comes before "7". That order does no
                ' harm, because the loop that follows visits every entry and keeps the largest
                ' numeric value it sees.
                Array.Sort(maxcode)
                Dim ubmax As Integer = UBound(maxcode, 1)
                counter = 0
                ' ubmax includes the extra slot left by the trim above, so the scan runs from
                ' index 0 through that final index inclusive.
                Do While counter <= ubmax
                    ' The Integer on the left makes this a numeric comparison, so "12" beats "7".
                    ' A code that is not numeric raises a cast error, and the catch rethrows it.
                    If max < maxcode(counter) Then
                        ' max holds the numeric value, not the text, so leading zeros are lost. A
                        ' stored code of "007" counts as 7, and the next code offered is "8".
                        max = maxcode(counter)
                    End If
                    counter += 1
                Loop
                ' The sum is converted back to text for the ByRef String.
                teamcode = max + 1
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in getnextteamcode.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                If ex.Message = "No data exists for the row/column." Then
                    ' The no-row message is the only error turned into a value. The first code
                    ' handed out is then 1, stored in the ByRef String as "1". Every other failure
                    ' is rethrown with the routine name.
                    teamcode = 1
                Else
                    Throw New Exception("There was an error in getnextteamcode..  The error was " & ex.Message)
                End If

            Finally
                If Not IsNothing(reader) Then
                    reader.Close()
                End If
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    ''' <summary>
    ''' The insert depends on TblTeam's column order: code, name, division, district.
    ''' </summary>
    Sub AddTeam(ByVal teamname As String, ByVal teamcode As String, ByRef teamdivision As String, ByVal districtnumber As String)
        Dim sqlstr As String = "insert into TblTeam values (@teamcode,@teamname,@teamdivision,@districtnumber)"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            ' SqlCe binds parameters by name, so the order of these four calls need not follow the
            ' VALUES list. What must follow the table's column order is the order of the
            ' placeholders in sqlstr.
            addsqlparameter(sqlcommand, "@teamcode", teamcode)
            addsqlparameter(sqlcommand, "@teamname", teamname)
            addsqlparameter(sqlcommand, "@teamdivision", teamdivision)
            addsqlparameter(sqlcommand, "@districtnumber", districtnumber)
            ' In the write routines Open sits inside the Try. A connection failure here is
            ' therefore also wrapped with the routine name, unlike the readers, where Open runs
            ' before the Try.
            Try
                sqlconnection.Open()
                sqlcommand.CommandType = CommandType.Text
                ' No duplicate test runs before the insert. checkteam reports beforehand whether
                ' the name or code is already used, and this routine adds whatever it is given.
                sqlcommand.ExecuteNonQuery()
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in AddTeam.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in AddTeam..  The error was " & ex.Message)
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Only the team row is removed here. Riders, coaches and horses on the team go through
    ''' deleteriderteam, deletecoachteam and deletehorseteam, and each call commits on its own.
    ''' </summary>
    Sub deleteteam(ByVal teamcode As Integer)
        ' Deleting an unknown code affects no rows and raises nothing. The row count that
        ' ExecuteNonQuery returns is discarded, so the caller cannot tell whether a team was
        ' removed.
        Dim sqlstr As String = "Delete from Tblteam where teamcode =  @teamcode"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            addsqlparameter(sqlcommand, "@teamcode", teamcode)
            Try
                sqlconnection.Open()
                sqlcommand.CommandType = CommandType.Text
                sqlcommand.ExecuteNonQuery()
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in deleteteam.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in deleteteam.  The error was " & ex.Message)
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    ''' <summary>
    ''' An unknown team name yields an empty code, because the no-row message is caught.
    ''' </summary>
    Sub getoneteamcode(ByVal teamname As String, ByRef teamcode As String)
        ' If two teams share a name, only the first row returned is read. The code given back is
        ' that row's code.
        Dim sqlstr As String = "SELECT TeamCode FROM TblTeam where teamname= @teamname"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            addsqlparameter(sqlcommand, "@teamname", teamname)
            sqlconnection.Open()
            Dim reader As SqlServerCe.SqlCeDataReader = sqlcommand.ExecuteReader
            Try
                reader.Read()
                If Not IsDBNull(reader.Item(0)) Then
                    teamcode = reader.Item(0)
                End If
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in getoneteamcode.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                If ex.Message = "No data exists for the row/column." Then
                    teamcode = ""
                Else
                    Throw New Exception("There was an error in getoneteamcode.  The error was " & ex.Message)
                End If
            Finally
                If Not IsNothing(reader) Then
                    reader.Close()
                End If
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Removes every rider on the team, in every grade.
    ''' </summary>
    Sub deleteriderteam(ByVal teamcode As Integer)
        ' Only TblPerson is touched. Meet entries in Tblmeetriders that carry these riders'
        ' numbers stay where they are, and the affected row count is not reported.
        Dim sqlstr As String = "Delete from Tblperson where teamcode =  @teamcode"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            addsqlparameter(sqlcommand, "@teamcode", teamcode)
            Try
                sqlconnection.Open()
                sqlcommand.CommandType = CommandType.Text
                sqlcommand.ExecuteNonQuery()
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in deleteriderteam.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in deleteriderteam.  The error was " & ex.Message)
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    Sub deletecoachteam(ByVal teamcode As Integer)
        ' All coaches holding the code go in one statement, whatever their names or positions. No
        ' row count is returned to the caller.
        Dim sqlstr As String = "Delete from Tblcoach where teamcode =  @teamcode"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            addsqlparameter(sqlcommand, "@teamcode", teamcode)
            Try
                sqlconnection.Open()
                sqlcommand.CommandType = CommandType.Text
                sqlcommand.ExecuteNonQuery()
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in deletecoachteam.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in deletecoachriderteam.  The error was " & ex.Message)
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    Sub deletehorseteam(ByVal teamcode As Integer)
        ' Horses are matched on their own teamcode column, not through their riders. The team code
        ' stored on each horse row decides what is removed, whatever team the rider with that
        ' number now belongs to.
        Dim sqlstr As String = "Delete from Tblhorse where teamcode =  @teamcode"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            addsqlparameter(sqlcommand, "@teamcode", teamcode)
            Try
                sqlconnection.Open()
                sqlcommand.CommandType = CommandType.Text
                sqlcommand.ExecuteNonQuery()
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in deletehorseteam.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in deletehorseteam.  The error was " & ex.Message)
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Each field is overwritten only when its column is not null, so null columns keep the
    ''' caller's values. An unknown code raises an exception.
    ''' </summary>
    Sub getoneteam(ByVal teamrecord As String, ByRef teamname As String, ByRef teamcode As String, ByRef teamdivision As String, ByRef teamdistrict As String)
        ' The key is matched against TeamCode. The stored code is then read back into the separate
        ' teamcode output, so the caller receives the code as the database holds it.
        Dim sqlstr As String = "SELECT TeamName,TeamCode,Division,district  FROM TblTeam where teamcode= @teamrecord"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            addsqlparameter(sqlcommand, "@teamrecord", teamrecord)
            sqlconnection.Open()
            Dim reader As SqlServerCe.SqlCeDataReader = sqlcommand.ExecuteReader
            Try
                reader.Read()
                If Not IsDBNull(reader.Item(0)) Then
                    teamname = reader.Item(0)
                End If
                If Not IsDBNull(reader.Item(1)) Then
                    teamcode = reader.Item(1)
                End If
                If Not IsDBNull(reader.Item(2)) Then
                    teamdivision = reader.Item(2)
                End If
                If Not IsDBNull(reader.Item(3)) Then
                    teamdistrict = reader.Item(3)
                End If
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in getoneteam.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in getoneteam.  The error was " & ex.Message)
            Finally
                If Not IsNothing(reader) Then
                    reader.Close()
                End If
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Removes every team. Riders, coaches and horses are left in place.
    ''' </summary>
    Sub deleteallteams()
        ' The other tables keep their team codes, so their rows then name codes that have no team.
        ' getteamname throws for such codes, so exports, rider number lists and grid loads that
        ' look them up fail.
        Dim sqlstr As String = "Delete from Tblteam"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            Try
                sqlconnection.Open()
                sqlcommand.CommandType = CommandType.Text
                sqlcommand.ExecuteNonQuery()
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in deleteteams.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in deleteteams.  The error was " & ex.Message)
            End Try
            sqlconnection.Close()
        End Using
    End Sub

    ''' <summary>
    ''' The array is reset to 11 empty slots, so whatever the caller passed in is discarded.
    ''' </summary>
    Sub exportallcoaches(ByRef exportcoaches() As Districtglobals.coach)
        Dim counter As Integer
        ' Primary is bracketed because it is an SQL reserved word.
        Dim sqlstr As String = "SELECT FirstName,LastName, Address,City,Zip,[Primary],Secondary,email,Position,TeamCode,District FROM Tblcoach order by lastname"
        ReDim exportcoaches(10)
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            sqlconnection.Open()
            counter = 0
            Dim reader As SqlServerCe.SqlCeDataReader = sqlcommand.ExecuteReader
            Try
                Do While reader.Read
                    ' Coaches with a null first name are skipped entirely and take no slot. Inside
                    ' the block the repeated test on column 0 is therefore always true.
                    If Not IsDBNull(reader.Item(0)) Then
                        If Not IsDBNull(reader.Item(0)) Then
                            exportcoaches(counter).FirstName = reader.Item(0)
                        End If
                        If Not IsDBNull(reader.Item(1)) Then
                            exportcoaches(counter).LastName = reader.Item(1)
                        End If
                        If Not IsDBNull(reader.Item(2)) Then
                            exportcoaches(counter).Address = reader.Item(2)
                        End If
                        If Not IsDBNull(reader.Item(3)) Then
                            exportcoaches(counter).City = reader.Item(3)
                        End If
                        If Not IsDBNull(reader.Item(4)) Then
                            exportcoaches(counter).Zip = reader.Item(4)
                        End If
                        If Not IsDBNull(reader.Item(5)) Then
                            ' The [Primary] column lands in PrimaryPhone and Secondary in
                            ' SecondaryPhone. These are the same member names that updateonecoach
                            ' and addacoach write back to those columns.
                            exportcoaches(counter).PrimaryPhone = reader.Item(5)
                        End If
                        If Not IsDBNull(reader.Item(6)) Then
                            exportcoaches(counter).SecondaryPhone = reader.Item(6)
                        End If
                        If Not IsDBNull(reader.Item(7)) Then
                            exportcoaches(counter).Email = reader.Item(7)
                        End If
                        If Not IsDBNull(reader.Item(8)) Then
                            exportcoaches(counter).Position = reader.Item(8)
                        End If
                        If Not IsDBNull(reader.Item(9)) Then
                            ' TeamCode is filled before the team lookup below, which reads it back
                            ' from the same slot. A null team code skips both the copy and the
                            ' lookup, and the slot's team name stays as ReDim left it.
                            exportcoaches(counter).TeamCode = reader.Item(9)
                        End If
                        If Not IsDBNull(reader.Item(10)) Then
                            exportcoaches(counter).District = reader.Item(10)
                        End If
                        If Not IsDBNull(reader.Item(9)) Then
                            ' Each coach with a team code triggers a separate getteamname query. A
                            ' team code with no team row makes that lookup throw, and the whole
                            ' export fails with it.
                            getteamname(exportcoaches(counter).TeamCode, exportcoaches(counter).team)
                        End If
                        counter += 1

                        ' The array grows while two slots are still free, so it always ends with
                        ' spare empty entries after the last coach.
                        If counter >= UBound(exportcoaches, 1) - 1 Then
                            ReDim Preserve exportcoaches(counter + 10)
                        End If
                    End If
                Loop
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in getallriders.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in getallriders.  The error was " & ex.Message)
            Finally
                If Not IsNothing(reader) Then
                    reader.Close()
                End If
            End Try
            sqlconnection.Close()
        End Using
    End Sub

    ''' <summary>
    ''' The caller's array must have at least one slot. It grows by eleven once the last slot is
    ''' filled, and slots after the last coach are left untouched.
    ''' </summary>
    Sub getallcoachs(ByRef coacharray() As Districtglobals.coach)
        ' No ORDER BY is given, so array order is whatever the engine returns. It can differ from
        ' exportallcoaches, which sorts by last name.
        Dim sqlstr As String = "SELECT FirstName  ,LastName,Position,TeamCode,District  FROM TblCoach"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            sqlconnection.Open()
            Dim counter As Integer = 0
            Dim reader As SqlServerCe.SqlCeDataReader = sqlcommand.ExecuteReader
            Try
                Do While reader.Read
                    If Not IsDBNull(reader.Item(0)) Then
                        ' Only the first name decides whether a row is kept. Last name, position
                        ' and team code are copied as read, and the district has its own fallback
                        ' below.
                        coacharray(counter).FirstName = reader.Item(0)
                        coacharray(counter).LastName = reader.Item(1)
                        coacharray(counter).Position = reader.Item(2)
                        coacharray(counter).TeamCode = reader.Item(3)
                        ' The team name is looked up for every coach while this reader is still
                        ' open, each lookup on a connection of its own. A team code with no team
                        ' row makes getteamname throw, and the whole load ends with that error.
                        getteamname(coacharray(counter).TeamCode, coacharray(counter).team)
                        If Not IsDBNull(reader.Item(4)) Then
                            coacharray(counter).District = reader.Item(4)
                        Else
                            ' A coach with no district is given the current meet's district
                            ' number.
                            coacharray(counter).District = currentmeet.DistrictNumber
                        End If
                        counter += 1
                        If counter > UBound(coacharray, 1) Then
                            ReDim Preserve coacharray(counter + 10)
                        End If
                    End If
                Loop
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in getcoachs.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in getcoachs..  The error was " & ex.Message)
            Finally
                If Not IsNothing(reader) Then
                    reader.Close()
                End If
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    ''' <summary>
    ''' coachrecord must be "first,last,teamcode". A name containing a comma shifts the parts, and
    ''' fewer than three parts fail before the query runs. If several rows match, the last one read
    ''' wins.
    ''' </summary>
    Sub getonecoach(ByRef coachrecord As String, ByRef onecoach As Districtglobals.coach)
        ' The parts are indexed before the Try below. A record with too few parts therefore fails
        ' with a raw IndexOutOfRangeException rather than the wrapped message the other failures
        ' carry.
        Dim temp1() As String = Split(coachrecord, ",")
        Dim sqlstr As String = "SELECT *  FROM TblCoach where FirstName = @firstname and LastName = @lastname and teamcode = @teamcode"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            addsqlparameter(sqlcommand, "@firstname", temp1(0))
            addsqlparameter(sqlcommand, "@lastname", temp1(1))
            addsqlparameter(sqlcommand, "@teamcode", temp1(2))
            sqlconnection.Open()
            Dim reader As SqlServerCe.SqlCeDataReader = sqlcommand.ExecuteReader
            Try
                ' A loop is used instead of a single Read. No match leaves onecoach untouched and
                ' raises nothing, so the caller cannot tell a failed lookup from success by an
                ' exception.
                Do While reader.Read
                    If Not IsDBNull(reader.Item(0)) Then
                        ' Columns are read by position and follow the order addacoach inserts them
                        ' in: names, address, city, zip, two phones, email, position and team
                        ' code, with the district at index 10.
                        onecoach.FirstName = reader.Item(0)
                        onecoach.LastName = reader.Item(1)
                        onecoach.Address = reader.Item(2)
                        onecoach.City = reader.Item(3)
                        onecoach.Zip = reader.Item(4)
                        onecoach.PrimaryPhone = reader.Item(5)
                        onecoach.SecondaryPhone = reader.Item(6)
                        onecoach.Email = reader.Item(7)
                        onecoach.Position = reader.Item(8)
                        onecoach.TeamCode = reader.Item(9)
                        If Not IsDBNull(reader.Item(10)) Then
                            onecoach.District = reader.Item(10)
                        Else
                            ' A null district falls back to the current meet's district, the same
                            ' fallback getallcoachs uses, so every coach returned here carries a
                            ' district.
                            onecoach.District = currentmeet.DistrictNumber
                        End If
                    End If
                Loop
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in getonecoachs.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in getonecoach.  The error was " & ex.Message)
            Finally
                If Not IsNothing(reader) Then
                    reader.Close()
                End If
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    ''' <summary>
    ''' The row is found by the coach's stored names, oldfirstname and oldlastname, so the names
    ''' themselves can change.
    ''' </summary>
    Sub updateonecoach(ByVal onecoach As Districtglobals.coach, ByVal oldfirstname As String, ByVal oldlastname As String)
        ' Primary is bracketed in the SET list because it is an SQL reserved word.
        Dim sqlstr As String = "UPDATE TblCoach SET FirstName  = @firstname" _
            & ",LastName = @lastname" _
            & ",Address  = @address" _
            & ",City  = @city" _
            & ",Zip  = @zip" _
            & ",[Primary]  = @primaryphone" _
            & ",Secondary  = @secondaryphone" _
            & ",Email  = @email" _
            & ",Position  = @position" _
            & ",TeamCode  = @teamcode" _
            & ",District  = @district" _
            & " WHERE FirstName  = @oldfirstname" _
            & " and LastName = @oldlastname"
        ' The WHERE clause has no team code. Every coach with the old first and last name receives
        ' these values, whichever team it belongs to.
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            ' All thirteen parameters bind by name. A field left Nothing in onecoach overwrites
            ' the stored column with an empty string, because addsqlparameter turns Nothing into
            ' "".
            addsqlparameter(sqlcommand, "@firstname", onecoach.FirstName)
            addsqlparameter(sqlcommand, "@lastname", onecoach.LastName)
            addsqlparameter(sqlcommand, "@address", onecoach.Address)
            addsqlparameter(sqlcommand, "@city", onecoach.City)
            addsqlparameter(sqlcommand, "@zip", onecoach.Zip)
            addsqlparameter(sqlcommand, "@primaryphone", onecoach.PrimaryPhone)
            addsqlparameter(sqlcommand, "@secondaryphone", onecoach.SecondaryPhone)
            addsqlparameter(sqlcommand, "@email", onecoach.Email)
            addsqlparameter(sqlcommand, "@position", onecoach.Position)
            addsqlparameter(sqlcommand, "@teamcode", onecoach.TeamCode)
            addsqlparameter(sqlcommand, "@district", onecoach.District)
            addsqlparameter(sqlcommand, "@oldfirstname", oldfirstname)
            addsqlparameter(sqlcommand, "@oldlastname", oldlastname)
            Try
                sqlconnection.Open()
                sqlcommand.CommandType = CommandType.Text
                sqlcommand.ExecuteNonQuery()
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in updateonecoach.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in updateonecoach.  The error was " & ex.Message)
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    ''' <summary>
    ''' The parameter has no declared type, so the members below are resolved at run time. A value
    ''' lacking one of them fails when that line runs.
    ''' </summary>
    Sub addacoach(ByVal onecoach)
        ' The insert has no column list, so values must follow TblCoach's column order, ending
        ' with team code and district.
        Dim sqlstr As String = "insert into TblCoach values (@firstname" _
            & ",@lastname" _
            & ",@address" _
            & ",@city" _
            & ",@zip" _
            & ",@primaryphone" _
            & ",@secondaryphone" _
            & ",@email" _
            & ",@position" _
            & ",@teamcode" _
            & ",@district)"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            ' onecoach is Object, so each member is found by name at run time. Such lookups ignore
            ' case, which is why onecoach.district below finds the District member that the coach
            ' structure declares.
            addsqlparameter(sqlcommand, "@firstname", onecoach.FirstName)
            addsqlparameter(sqlcommand, "@lastname", onecoach.LastName)
            addsqlparameter(sqlcommand, "@address", onecoach.Address)
            addsqlparameter(sqlcommand, "@city", onecoach.City)
            addsqlparameter(sqlcommand, "@zip", onecoach.Zip)
            addsqlparameter(sqlcommand, "@primaryphone", onecoach.PrimaryPhone)
            addsqlparameter(sqlcommand, "@secondaryphone", onecoach.SecondaryPhone)
            addsqlparameter(sqlcommand, "@email", onecoach.Email)
            addsqlparameter(sqlcommand, "@position", onecoach.Position)
            addsqlparameter(sqlcommand, "@teamcode", onecoach.TeamCode)
            addsqlparameter(sqlcommand, "@district", onecoach.district)
            Try
                sqlconnection.Open()
                sqlcommand.CommandType = CommandType.Text
                sqlcommand.ExecuteNonQuery()
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in addacoach.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in addacoach.  The error was " & ex.Message)
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Every coach whose first name, last name and team code all match is deleted.
    ''' </summary>
    Sub deletecoach(ByVal fname As String, ByVal lname As String, ByVal teamcode As String)
        ' All three values must match, so two coaches with the same name on different teams are
        ' kept apart. A wrong team code removes nothing and raises nothing, since the row count is
        ' discarded.
        Dim sqlstr As String = "Delete from TblCoach where firstname =  @firstname and lastname = @lastname and teamcode = @teamcode"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            addsqlparameter(sqlcommand, "@firstname", fname)
            addsqlparameter(sqlcommand, "@lastname", lname)
            addsqlparameter(sqlcommand, "@teamcode", teamcode)
            Try
                sqlconnection.Open()
                sqlcommand.CommandType = CommandType.Text
                sqlcommand.ExecuteNonQuery()
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in deletecoach.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in deletecoach.  The error was " & ex.Message)
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    ''' <summary>
    ''' The insert depends on TblHorse's column order: rider number, team code, team name, horse
    ''' name, registration.
    ''' </summary>
    Sub addahorse(ByRef onehorse As Districtglobals.horse)
        Dim sqlstr As String = "Insert into Tblhorse values( @ridernumber" _
            & ",@teamcode" _
            & ",@teamname" _
            & ",@horsename" _
            & ",@registration)"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            ' The team name is stored on the horse row as given. gethorses later shows this stored
            ' text rather than a fresh lookup in TblTeam.
            addsqlparameter(sqlcommand, "@ridernumber", onehorse.RiderNumber)
            addsqlparameter(sqlcommand, "@teamcode", onehorse.Teamcode)
            addsqlparameter(sqlcommand, "@teamname", onehorse.Teamname)
            addsqlparameter(sqlcommand, "@horsename", onehorse.Name)
            addsqlparameter(sqlcommand, "@registration", onehorse.Registration)
            Try
                sqlconnection.Open()
                sqlcommand.CommandType = CommandType.Text
                sqlcommand.ExecuteNonQuery()
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in addahorse.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in addahorse.  The error was " & ex.Message)
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    ''' <summary>
    ''' horserecord must be "ridernumber,horsename". The second part is what is matched against
    ''' horsename.
    ''' </summary>
    Sub getonehorse(ByVal horserecord As String, ByRef horse As Districtglobals.horse)
        ' Splitting on commas cuts a horse name that contains a comma at its first comma. Only the
        ' piece before that comma is matched, so such a horse cannot be found through this record
        ' format.
        Dim temphorse() As String = Split(horserecord, ",")
        Dim ridername As String = temphorse(1)
        Dim sqlstr As String = "SELECT *  FROM TblHorse where ridernumber= @ridernumber And horsename =  @horsename"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            addsqlparameter(sqlcommand, "@ridernumber", temphorse(0))
            addsqlparameter(sqlcommand, "@horsename", ridername)
            sqlconnection.Open()
            Dim reader As SqlServerCe.SqlCeDataReader = sqlcommand.ExecuteReader
            Try
                ' Read's result is not checked. An unknown pair of rider number and horse name
                ' leaves the reader on no row, so Item(0) fails and the general catch rethrows the
                ' failure with this routine's name.
                reader.Read()
                If Not IsDBNull(reader.Item(0)) Then
                    ' Columns are read by position in the order addahorse inserts them: rider
                    ' number, team code, team name, horse name and registration.
                    horse.RiderNumber = reader.Item(0)
                    horse.Teamcode = reader.Item(1)
                    horse.Teamname = reader.Item(2)
                    horse.Name = reader.Item(3)
                    horse.Registration = reader.Item(4)
                End If
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in getonehorse.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in getonehorse.  The error was " & ex.Message)
            Finally
                If Not IsNothing(reader) Then
                    reader.Close()
                End If
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    ''' <summary>
    ''' horserecord is the stored horse's "ridernumber,horsename", as getonehorse reads it.
    ''' </summary>
    Sub updateonehorse(ByRef onehorse As Districtglobals.horse, ByVal horserecord As String)
        Dim temphorse() As String = Split(horserecord, ",")
        ' Both old key parts come from horserecord. The same update can therefore move the horse
        ' to a new rider number and rename it, because the row is still found by its stored
        ' values.
        Dim sqlstr As String = "UPDATE Tblhorse SET Ridernumber  = @ridernumber" _
        & ",teamcode = @teamcode" _
        & ",teamname  = @teamname" _
        & ",horsename  = @horsename" _
        & ",horseregistration  = @registration" _
        & " WHERE horsename  = @oldhorsename and ridernumber = @oldridernumber"

        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            ' Every parameter passes through addsqlparameter, so a field left Nothing in onehorse
            ' overwrites the stored value with an empty string rather than keeping it.
            addsqlparameter(sqlcommand, "@ridernumber", onehorse.RiderNumber)
            addsqlparameter(sqlcommand, "@teamcode", onehorse.Teamcode)
            addsqlparameter(sqlcommand, "@teamname", onehorse.Teamname)
            addsqlparameter(sqlcommand, "@horsename", onehorse.Name)
            addsqlparameter(sqlcommand, "@registration", onehorse.Registration)
            addsqlparameter(sqlcommand, "@oldhorsename", temphorse(1))
            addsqlparameter(sqlcommand, "@oldridernumber", temphorse(0))
            Try
                sqlconnection.Open()
                sqlcommand.CommandType = CommandType.Text
                sqlcommand.ExecuteNonQuery()
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in updateonerider.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in updateonerider.  The error was " & ex.Message)
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    Sub gethorses(ByRef horsegrid As DataGridView)
        ' No ORDER BY is given, so rows appear in engine order. Rows are appended after any the
        ' grid already holds.
        Dim sqlstr As String = "SELECT *  FROM TblHorse "
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            sqlconnection.Open()
            Dim rider As String
            Dim reader As SqlServerCe.SqlCeDataReader = sqlcommand.ExecuteReader
            Try
                Do While reader.Read
                    ' Horses with a null rider number are skipped and never reach the grid.
                    If Not IsDBNull(reader.Item(0)) Then
                        ' The third grid column shows team code and team name joined by " - ". The
                        ' grid needs at least four columns in the order rider number, horse name,
                        ' that team text, registration.
                        rider = reader.Item(1) & " - " & reader.Item(2)
                        horsegrid.Rows.Add(reader.Item(0), reader.Item(3), rider, reader.Item(4))
                    End If
                Loop
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in gethorses.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in gethorses.  The error was " & ex.Message)
            Finally
                If Not IsNothing(reader) Then
                    reader.Close()
                End If
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    ''' <summary>
    ''' horserecord must hold rider number, horse name and registration, in that order, separated by
    ''' commas. All three must match for the row to be deleted.
    ''' </summary>
    Sub delehorse(ByVal horserecord As String)
        ' Three parts are needed. A record holding only rider number and horse name makes
        ' temphorse(2) fail before the Try, so that error reaches the caller unwrapped.
        Dim temphorse() As String = Split(horserecord, ",")
        Dim ridername As String = temphorse(1)
        Dim sqlstr As String = "Delete from TblHorse where Ridernumber =  @ridernumber  and horsename = @horsename and horseRegistration = @registration"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            addsqlparameter(sqlcommand, "@ridernumber", temphorse(0))
            addsqlparameter(sqlcommand, "@horsename", ridername)
            addsqlparameter(sqlcommand, "@registration", temphorse(2))
            Try
                sqlconnection.Open()
                sqlcommand.CommandType = CommandType.Text
                sqlcommand.ExecuteNonQuery()
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in delehorses.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in delethorses.  The error was " & ex.Message)
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Row 0 receives each rider number and row 1 its trimmed grade, one column per rider, in
    ''' numeric rider order. ReDim Preserve keeps the first dimension bound at 1, so the caller must
    ''' pass an array whose first dimension has exactly two rows.
    ''' </summary>
    Sub getallridernumbers(ByRef allridersnumbers(,) As String)
        ' Adding zero makes the sort numeric, so rider 10 follows rider 9.
        Dim sqlstr As String = "SELECT RiderNumber ,grade FROM TblPerson order by ridernumber + 0"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            sqlconnection.Open()
            Dim counter As Integer = 0
            Dim reader As SqlServerCe.SqlCeDataReader = sqlcommand.ExecuteReader
            Try
                Do While reader.Read
                    If Not IsDBNull(reader.Item(0)) Then
                        allridersnumbers(0, counter) = reader.Item(0)
                        ' The grade is trimmed so padded grade text compares cleanly in callers.
                        allridersnumbers(1, counter) = Trim(reader.Item(1))
                        counter += 1
                        ' This test reads the first dimension, whose bound is 1, so once counter
                        ' is 1 or more it holds on every row. The array is re-dimensioned after
                        ' each rider, and the loop always ends with eleven unused columns after
                        ' the last rider.
                        If counter >= UBound(allridersnumbers, 1) - 1 Then
                            ReDim Preserve allridersnumbers(1, counter + 10)
                        End If
                    End If
                Loop
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in getallridernumbers.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in getallridernumbers.  The error was " & ex.Message)
            Finally
                If Not IsNothing(reader) Then
                    reader.Close()
                End If
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    ''' <summary>
    ''' "" or "All" loads every rider, and any other value is used as an exact grade filter. The
    ''' caller must pass an array with room for at least the first rows. Slots past the last row
    ''' read are left as they were.
    ''' </summary>
    Sub getallriders(ByRef allriders() As Districtglobals.meetrider, ByVal TypeofMeet As String)
        Dim temp3 As String = ""
        Dim counter As Integer
        Dim sqlstr As String = ""
        ' Only the empty string and "All" select the unfiltered query. Every other value becomes
        ' the grade filter, so a value that matches no stored grade loads no riders and leaves the
        ' array unchanged.
        If TypeofMeet = "" Or TypeofMeet = "All" Then
            sqlstr = "SELECT FirstName,LastName,TeamCode,RiderNumber,grade,District FROM TblPerson order by lastname"
        Else
            sqlstr = "SELECT FirstName,LastName,TeamCode,RiderNumber,grade,District FROM TblPerson where grade = @grade order by lastname"
        End If
        counter = 0
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            ' The parameter is added under the same test that chose the query, so @grade is bound
            ' exactly when the SQL text contains it.
            If TypeofMeet <> "" And TypeofMeet <> "All" Then
                addsqlparameter(sqlcommand, "@grade", TypeofMeet)
            End If
            sqlconnection.Open()
            Dim reader As SqlServerCe.SqlCeDataReader = sqlcommand.ExecuteReader
            Try

                Do While reader.Read
                    If Not IsDBNull(reader.Item(0)) Then
                        ' The first four columns are copied without null checks. Only the grade
                        ' and the district have their own handling below.
                        allriders(counter).firstname = reader.Item(0)
                        allriders(counter).lastname = reader.Item(1)
                        allriders(counter).teamcode = reader.Item(2)
                        allriders(counter).ridernumber = reader.Item(3)
                        ' When the grade is null, the slot keeps whatever grade it held before.
                        If Not IsDBNull(reader.Item(4)) Then
                            allriders(counter).grade = reader.Item(4)
                        Else
                            temp3 = ""

                        End If
                        If Not IsDBNull(reader.Item(5)) Then
                            allriders(counter).District = reader.Item(5)
                        Else
                            ' A null district is replaced by the current meet's district. An
                            ' empty-string district, as addsqlparameter writes for a Nothing
                            ' value, is kept as empty.
                            allriders(counter).District = currentmeet.DistrictNumber
                        End If
                        counter += 1
                        If counter >= UBound(allriders, 1) - 1 Then
                            ' ReDim Preserve adds slots whose classes and classring arrays are
                            ' Nothing, so only the new slots get 26-entry arrays (indices 0 to
                            ' 25). The slots that already existed keep theirs.
                            ReDim Preserve allriders(counter + 10)
                            ' The refill starts at counter, not at the old bound. With an array
                            ' bound of 10, the ninth rider makes counter 9, the array grows to
                            ' bound 19, and slots 9 through 19 all get fresh 26-entry arrays.
                            ' Slots 9 and 10 existed before but were not yet filled.
                            For index = counter To UBound(allriders)
                                ReDim allriders(index).classes(25)
                                ReDim allriders(index).classring(25)
                            Next
                        End If
                    End If
                Loop
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in getallriders.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in getallriders.  The error was " & ex.Message)
            Finally
                If Not IsNothing(reader) Then
                    reader.Close()
                End If
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Rebuilds the array from every TblPerson row, sorted by last name. ReDim without Preserve
    ''' drops whatever the caller passed in and starts with eleven empty slots, so nothing from an
    ''' earlier export survives.
    ''' </summary>
    Sub exportallriders(ByRef exportriders() As Districtglobals.rider)
        Dim counter As Integer
        Dim sqlstr As String = "SELECT FirstName,LastName, Address,City,Zip,PrimaryPhone ,SecondaryPhone,email,Grade,RiderNumber,TeamCode FROM TblPerson order by lastname"
        ReDim exportriders(10)
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            sqlconnection.Open()
            counter = 0
            Dim reader As SqlServerCe.SqlCeDataReader = sqlcommand.ExecuteReader
            Try
                Do While reader.Read
                    If Not IsDBNull(reader.Item(0)) Then
                        ' Riders with a null first name are skipped and take no slot. Inside the
                        ' block the repeated test on column 0 is therefore always true.
                        If Not IsDBNull(reader.Item(0)) Then
                            exportriders(counter).FirstName = reader.Item(0)
                        End If
                        If Not IsDBNull(reader.Item(1)) Then
                            exportriders(counter).LastName = reader.Item(1)

                        End If
                        If Not IsDBNull(reader.Item(2)) Then
                            exportriders(counter).Address = reader.Item(2)
                        End If
                        If Not IsDBNull(reader.Item(3)) Then
                            exportriders(counter).City = reader.Item(3)
                        End If
                        If Not IsDBNull(reader.Item(4)) Then
                            exportriders(counter).Zip = reader.Item(4)
                        End If
                        If Not IsDBNull(reader.Item(5)) Then
                            exportriders(counter).PrimaryPhone = reader.Item(5)
                        End If
                        If Not IsDBNull(reader.Item(6)) Then
                            exportriders(counter).SecondaryPhone = reader.Item(6)
                        End If
                        If Not IsDBNull(reader.Item(7)) Then
                            exportriders(counter).email = reader.Item(7)
                        End If
                        If Not IsDBNull(reader.Item(8)) Then
                            exportriders(counter).Grade = reader.Item(8)
                        End If
                        If Not IsDBNull(reader.Item(9)) Then
                            exportriders(counter).RiderNumber = reader.Item(9)
                        End If
                        If Not IsDBNull(reader.Item(10)) Then
                            exportriders(counter).TeamCode = reader.Item(10)
                        End If
                        ' The lookup runs only for a code that is non-null and not empty. A rider
                        ' with no team then gets no team name instead of making getteamname throw
                        ' on an empty result.
                        If Not IsDBNull(reader.Item(10)) And exportriders(counter).TeamCode <> "" Then
                            getteamname(exportriders(counter).TeamCode, exportriders(counter).team)
                        End If
                        counter += 1
                        ' Growth starts while two slots are still free. With eleven slots, the
                        ' ninth rider makes counter 9, which equals the bound 10 minus 1, and the
                        ' array grows to bound 19.
                        If counter >= UBound(exportriders) - 1 Then
                            ReDim Preserve exportriders(counter + 10)
                        End If
                    End If
                Loop
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in getallriders.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in getallriders.  The error was " & ex.Message)
            Finally
                If Not IsNothing(reader) Then
                    reader.Close()
                End If
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    ''' <summary>
    ''' "All" or "" lists every rider, and any other value filters on that exact grade.
    ''' </summary>
    Sub getriders(ByRef riderdatagrid As DataGridView, ByVal ingrade As String)
        Dim tempfirstname As String = ""
        Dim templastname As String = ""
        Dim tempgrade As String = ""
        Dim temp1 As Integer
        Dim temprider As String = ""
        Dim temp3 As String = ""
        Dim tempdistrict As String = ""
        Dim sqlstr As String = ""
        ' Both "All" and the empty string list every rider. The parameter is added below under the
        ' matching test, so @grade is bound only when the filtered query is used.
        If ingrade = "All" Or ingrade = "" Then
            sqlstr = "SELECT LastName,FirstName,TeamCode,RiderNumber,grade,District FROM TblPerson order by lastname"
        Else
            sqlstr = "SELECT LastName,FirstName,TeamCode,RiderNumber,grade,District FROM TblPerson where grade = @grade order by lastname"
        End If
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            If ingrade <> "All" And ingrade <> "" Then
                addsqlparameter(sqlcommand, "@grade", ingrade)
            End If
            sqlconnection.Open()
            Dim reader As SqlServerCe.SqlCeDataReader = sqlcommand.ExecuteReader
            Try
                Do While reader.Read
                    If Not IsDBNull(reader.Item(0)) Then
                        ' Grid columns are filled in this order: LastName, FirstName, rider
                        ' number, team name, team code, district, grade. The first grid column
                        ' therefore gets the last name, as selected.
                        tempfirstname = reader.Item(0)
                        templastname = reader.Item(1)
                        ' The team code is held as an Integer here, so a code that is not numeric
                        ' fails this row and ends the load.
                        temp1 = reader.Item(2)
                        temprider = reader.Item(3)
                        ' tempgrade and the other temporaries are reused from row to row.
                        ' Resetting the grade on the null branch stops a rider with no grade from
                        ' showing the previous rider's grade.
                        If Not IsDBNull(reader.Item(4)) Then
                            tempgrade = reader.Item(4)
                        Else
                            tempgrade = ""
                        End If
                        ' The Integer code is converted back to text for the lookup. A code that
                        ' has no team row makes getteamname throw, and the grid load ends with
                        ' that error.
                        getteamname(temp1, temp3)
                        If Not IsDBNull(reader.Item(5)) Then
                            tempdistrict = reader.Item(5)
                        Else
                            ' A null district shows the current meet's district, the same fallback
                            ' getallriders applies to its array.
                            tempdistrict = currentmeet.DistrictNumber
                        End If
                        riderdatagrid.Rows.Add(tempfirstname, templastname, temprider, temp3, temp1, tempdistrict, tempgrade)
                    End If
                Loop
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in getriders.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in getriders.  The error was " & ex.Message)
            Finally
                If Not IsNothing(reader) Then
                    reader.Close()
                End If
                ' Selection is cleared even when loading fails, so the grid never opens with a row
                ' preselected.
                riderdatagrid.ClearSelection()
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Grid columns receive last name, first name, rider number, grade and team code, in that
    ''' order.
    ''' </summary>
    Sub getteamriders(ByVal teamrecord As String, ByRef ridergrid As DataGridView)
        ' No ORDER BY is given, so riders appear in engine order. Rows are appended to any rows
        ' the grid already holds.
        Dim sqlstr As String = "SELECT  LastName,FirstName,RiderNumber, Grade,teamcode FROM TblPerson where teamcode = @teamcode"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            addsqlparameter(sqlcommand, "@teamcode", teamrecord)
            sqlconnection.Open()
            Dim reader As SqlServerCe.SqlCeDataReader = sqlcommand.ExecuteReader
            Try
                Do While reader.Read
                    If Not IsDBNull(reader.Item(0)) Then
                        ' Riders with a null last name are not shown.
                        ridergrid.Rows.Add(reader.Item(0), reader.Item(1), reader.Item(2), reader.Item(3), reader.Item(4))
                    End If
                Loop
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in getteamriders.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in getteamriders.  The error was " & ex.Message)
            Finally
                If Not IsNothing(reader) Then
                    reader.Close()
                End If
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    ''' <summary>
    ''' fullname is always "last,first". For last name "B" and first name "A" it is "B,A". When no
    ''' rider matches, the no-row message is swallowed and fullname becomes ",".
    ''' </summary>
    Sub getridersname(ByRef number As String, ByRef fullname As String, ByVal grade As String)
        Dim firstname As String = ""
        Dim lastname As String = ""
        ' Number and grade together identify a rider. These are the same two values that
        ' updateonerider, deleterider and checkonerider match on.
        Dim sqlstr As String = "SELECT FirstName,LastName,RiderNumber FROM TblPerson where ridernumber = @ridernumber and grade = @grade"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            ' The number and grade are trimmed before binding, so padded values from the caller
            ' still match.
            addsqlparameter(sqlcommand, "@ridernumber", Trim(number))
            addsqlparameter(sqlcommand, "@grade", Trim(grade))
            sqlconnection.Open()
            Dim reader As SqlServerCe.SqlCeDataReader = sqlcommand.ExecuteReader
            Try
                reader.Read()
                If Not IsDBNull(reader.Item(0)) Then
                    ' Only a non-null first name lets the names be copied, and the last name is
                    ' then taken as read. Both names go into the fullname built after the
                    ' connection closes.
                    firstname = reader.Item(0)
                    lastname = reader.Item(1)
                End If
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in getridersname.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                If ex.Message <> "No data exists for the row/column." Then
                    Throw New Exception("There was an error in getridersname.  The error was " & ex.Message)
                End If
            Finally
                If Not IsNothing(reader) Then
                    reader.Close()
                End If
            End Try
            sqlconnection.Close()
        End Using
        fullname = lastname & "," & firstname
    End Sub
    ''' <summary>
    ''' riderrecord must be "lastname,firstname". A string with no comma fails on string1(1) before
    ''' the query runs. If several riders share the name, the last row read wins.
    ''' </summary>
    Sub getonerider(ByRef riderrecord As String, ByRef onerider As Districtglobals.rider)
        Dim string1() As String = Split(riderrecord, ",")
        Dim ridername As String = string1(0)
        Dim sqlstr As String = "SELECT *  FROM TblPerson where LastName = @lastname and FirstName = @firstname"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            ' Every field except FirstName is reset, so when no row matches, FirstName keeps
            ' whatever the caller had in it.
            onerider.LastName = ""
            onerider.Address = ""
            onerider.City = ""
            onerider.Zip = ""
            onerider.TeamCode = ""
            onerider.RiderNumber = ""
            onerider.PrimaryPhone = ""
            onerider.SecondaryPhone = ""
            onerider.email = ""
            onerider.Grade = ""
            onerider.district = ""
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            ' The first part of the record is bound as the last name and the second as the first
            ' name. getonecoach and getonejudge take their records the other way round, first name
            ' first.
            addsqlparameter(sqlcommand, "@lastname", ridername)
            addsqlparameter(sqlcommand, "@firstname", string1(1))
            sqlconnection.Open()
            Dim reader As SqlServerCe.SqlCeDataReader = sqlcommand.ExecuteReader
            Try
                Do While reader.Read
                    If Not IsDBNull(reader.Item(0)) Then
                        onerider.FirstName = reader.Item(0)
                    End If
                    If Not IsDBNull(reader.Item(1)) Then
                        onerider.LastName = reader.Item(1)
                    End If
                    If Not IsDBNull(reader.Item(2)) Then
                        onerider.Address = reader.Item(2)
                    End If
                    If Not IsDBNull(reader.Item(3)) Then
                        onerider.City = reader.Item(3)
                    End If
                    If Not IsDBNull(reader.Item(4)) Then
                        onerider.Zip = reader.Item(4)
                    End If
                    If Not IsDBNull(reader.Item(5)) Then
                        ' Column 5 is the team code and column 6 the rider number, the order
                        ' addarider inserts them in. Reordering the insert would silently change
                        ' which fields these positional reads fill.
                        onerider.TeamCode = reader.Item(5)
                    End If
                    If Not IsDBNull(reader.Item(6)) Then
                        onerider.RiderNumber = reader.Item(6)
                    End If
                    If Not IsDBNull(reader.Item(7)) Then
                        onerider.PrimaryPhone = reader.Item(7)
                    End If
                    If Not IsDBNull(reader.Item(8)) Then
                        onerider.SecondaryPhone = reader.Item(8)
                    End If
                    If Not IsDBNull(reader.Item(9)) Then
                        onerider.email = reader.Item(9)
                    End If
                    ' Columns 10 and 12 are skipped. Those are the two positions addarider fills
                    ' with empty strings.
                    If Not IsDBNull(reader.Item(11)) Then
                        onerider.Grade = reader.Item(11)
                    End If
                    ' Column 13 is the district, the last value addarider inserts.
                    If Not IsDBNull(reader.Item(13)) Then
                        ' A null district leaves the field empty, since it was cleared above.
                        ' Unlike the list loaders, this routine applies no current-meet fallback.
                        onerider.district = reader.Item(13)
                    End If
                Loop
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in getonerider.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in getonerider.  The error was " & ex.Message)
            Finally
                If Not IsNothing(reader) Then
                    reader.Close()
                End If
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    ''' <summary>
    ''' The row is found by oldnumber and oldgrade, which lets the rider number and grade change.
    ''' Number and grade together are the key, so a rider of the other grade with the same number
    ''' is left alone.
    ''' </summary>
    Sub updateonerider(ByRef onerider As Districtglobals.rider, ByVal oldnumber As String, ByVal oldgrade As String)
        ' Number and grade appear both in the SET list and in the WHERE clause. Changing either
        ' one requires the caller to pass the stored values as oldnumber and oldgrade, or no row
        ' is found.
        Dim sqlstr As String = "UPDATE TblPerson SET FirstName  = @firstname" _
            & ",LastName = @lastname" _
            & ",RiderNumber= @ridernumber" _
            & ",Address  = @address" _
            & ",City  = @city" _
            & ",Zip  = @zip" _
            & ",PrimaryPhone = @primaryphone" _
            & ",SecondaryPhone  = @secondaryphone" _
            & ",Email  = @email" _
            & ",TeamCode  = @teamcode" _
            & ",Grade  = @grade" _
            & ",District = @district" _
            & " WHERE RiderNumber  = @oldnumber and Grade = @oldgrade"

        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            addsqlparameter(sqlcommand, "@firstname", onerider.FirstName)
            addsqlparameter(sqlcommand, "@lastname", onerider.LastName)
            addsqlparameter(sqlcommand, "@ridernumber", onerider.RiderNumber)
            addsqlparameter(sqlcommand, "@address", onerider.Address)
            addsqlparameter(sqlcommand, "@city", onerider.City)
            addsqlparameter(sqlcommand, "@zip", onerider.Zip)
            addsqlparameter(sqlcommand, "@primaryphone", onerider.PrimaryPhone)
            addsqlparameter(sqlcommand, "@secondaryphone", onerider.SecondaryPhone)
            addsqlparameter(sqlcommand, "@email", onerider.email)
            addsqlparameter(sqlcommand, "@teamcode", onerider.TeamCode)
            addsqlparameter(sqlcommand, "@grade", onerider.Grade)
            ' The district is written as given, and a Nothing district becomes an empty string,
            ' not null. getriders and getallriders substitute the meet's district only for null,
            ' so such a rider later shows an empty district.
            addsqlparameter(sqlcommand, "@district", onerider.district)
            addsqlparameter(sqlcommand, "@oldnumber", oldnumber)
            addsqlparameter(sqlcommand, "@oldgrade", oldgrade)
            Try
                sqlconnection.Open()
                sqlcommand.CommandType = CommandType.Text
                sqlcommand.ExecuteNonQuery()
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in updateonerider.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in updateonerider.  The error was " & ex.Message)
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Moves the meet entries from oldnumber to the rider's new number, in the rider's grade only.
    ''' The TblPerson update alone does not touch Tblmeetriders.
    ''' </summary>
    Sub updateoneridernumber(ByRef onerider As Districtglobals.rider, ByVal oldnumber As String)
        ' The grade comes from onerider. Meet entries are therefore searched under the rider's
        ' current grade, and if the grade has just changed, entries recorded under the old grade
        ' are not moved.
        Dim sqlstr As String = "UPDATE Tblmeetriders SET ridernumber  = @ridernumber" _
            & " WHERE RiderNumber  = @oldnumber and grade = @grade"

        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            addsqlparameter(sqlcommand, "@ridernumber", onerider.RiderNumber)
            addsqlparameter(sqlcommand, "@oldnumber", oldnumber)
            addsqlparameter(sqlcommand, "@grade", onerider.Grade)
            Try
                sqlconnection.Open()
                sqlcommand.CommandType = CommandType.Text
                sqlcommand.ExecuteNonQuery()
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in updateoneridernumber.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in updateoneridernumber.  The error was " & ex.Message)
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    ''' <summary>
    ''' The two counts run as separate queries on separate connections. Both ByRef results are set
    ''' to 0 before each read.
    ''' </summary>
    Sub getriderteamcount(ByRef jridercount As Integer, ByRef sridercount As Integer, ByVal teamcode As String)
        ' The grade literals must match exactly. A rider with any other grade text is counted in
        ' neither total.
        Dim sqlstr As String = "SELECT  count(*)  FROM Tblperson where teamcode= @teamcode and grade = 'Junior'"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            addsqlparameter(sqlcommand, "@teamcode", teamcode)

            Dim reader As SqlServerCe.SqlCeDataReader = Nothing
            Try
                ' Open and ExecuteReader sit inside the Try here, so a failure in either is
                ' wrapped with the routine text, unlike getteamcount, where both run first.
                sqlconnection.Open()
                reader = sqlcommand.ExecuteReader
                ' Each count is cleared just before its own read. If the second query fails, the
                ' junior count already written by the first query stays in the caller's variable.
                jridercount = 0
                reader.Read()
                If Not IsDBNull(reader.Item(0)) Then
                    jridercount = reader.Item(0)
                End If
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in getteamcount.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in getteamcount.  The error was " & ex.Message)
            Finally
                If Not IsNothing(reader) Then
                    reader.Close()
                End If
            End Try
            sqlconnection.Close()
        End Using
        ' The second query reuses sqlstr with only the grade literal changed. It runs on a fresh
        ' connection with its own parameter binding.
        sqlstr = "SELECT  count(*)  FROM Tblperson where teamcode= @teamcode and grade = 'Senior'"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            addsqlparameter(sqlcommand, "@teamcode", teamcode)
            Dim reader As SqlServerCe.SqlCeDataReader = Nothing
            Try
                sqlconnection.Open()
                reader = sqlcommand.ExecuteReader
                sridercount = 0
                reader.Read()
                If Not IsDBNull(reader.Item(0)) Then
                    sridercount = reader.Item(0)
                End If
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in getteamcount.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in getteamcount.  The error was " & ex.Message)
            Finally
                If Not IsNothing(reader) Then
                    reader.Close()
                End If
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    Sub getridercount(ByRef ridercount As Integer)
        ' Counts every rider in every grade. gettblpersonscount gives the count for a single
        ' grade.
        Dim sqlstr As String = "SELECT  count(*)  FROM Tblperson "
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)

            Dim reader As SqlServerCe.SqlCeDataReader = Nothing
            Try
                sqlconnection.Open()
                reader = sqlcommand.ExecuteReader
                ridercount = 0
                reader.Read()
                If Not IsDBNull(reader.Item(0)) Then
                    ridercount = reader.Item(0)
                End If
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in getridercount.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in getridercount.  The error was " & ex.Message)
            Finally
                If Not IsNothing(reader) Then
                    reader.Close()
                End If
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Each entry reads "number - lastname - teamname - teamcode", for example "12 - B - Riders -
    ''' 3". The caller's array must have at least one slot.
    ''' </summary>
    Sub getridernumbers(ByRef ridernumbers() As String)
        ' No ORDER BY is given, so entries follow engine order. Each row also triggers one team
        ' lookup on a separate connection while this reader stays open.
        Dim sqlstr As String = "SELECT RiderNumber,lastname,teamcode FROM TblPerson "
        Dim teamname As String
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            sqlconnection.Open()
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            Dim reader As SqlServerCe.SqlCeDataReader = sqlcommand.ExecuteReader
            Dim counter As Integer = 0

            Try
                Do While reader.Read
                    If Not IsDBNull(reader.Item(0)) Then
                        ' teamname is cleared before each lookup because getteamname leaves it
                        ' unchanged when the stored name is null. Without the reset, the previous
                        ' rider's team would be carried into this entry.
                        teamname = ""
                        ' One team lookup runs per rider. A team code with no matching team makes
                        ' getteamname throw and ends the whole load.
                        getteamname(reader.Item(2), teamname)
                        ridernumbers(counter) = reader.Item(0) & " - " & reader.Item(1) & " - " & teamname & " - " & reader.Item(2)
                        counter += 1
                        ' Growth happens once the last slot is filled and adds eleven slots.
                        ' Unused slots at the end keep whatever the caller's array held.
                        If counter > UBound(ridernumbers, 1) Then
                            ReDim Preserve ridernumbers(counter + 10)
                        End If
                    End If
                Loop
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in getridernumbers.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in getridernumbers.  The error was " & ex.Message)
            Finally
                If Not IsNothing(reader) Then
                    reader.Close()
                End If
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Returns False when a rider with this number and grade already exists, and True when the pair
    ''' is free. If "12" exists in that grade the result is False, and an unknown number gives True
    ''' because the no-row message is swallowed.
    ''' </summary>
    Function checkonerider(ByVal ridernumber As String, ByVal grade As String) As Boolean
        ' returnvalue stays empty when nothing matches. The no-row message is swallowed below, so
        ' the assignment from the reader never runs and the comparison at the end decides the
        ' result.
        Dim returnvalue As String = ""
        Dim sqlstr As String = "SELECT ridernumber FROM TblPerson where ridernumber = @ridernumber and grade = @grade"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            addsqlparameter(sqlcommand, "@ridernumber", ridernumber)
            addsqlparameter(sqlcommand, "@grade", grade)
            sqlconnection.Open()
            Dim reader As SqlServerCe.SqlCeDataReader = sqlcommand.ExecuteReader
            Try
                reader.Read()
                If Not IsDBNull(reader.Item(0)) Then
                    returnvalue = reader.Item(0)
                End If
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in checkonerider.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                If ex.Message <> "No data exists for the row/column." Then
                    Throw New Exception("There was an error in checkonerider.  The error was " & ex.Message)
                End If
            Finally
                If Not IsNothing(reader) Then
                    reader.Close()
                End If
            End Try
            sqlconnection.Close()
        End Using
        ' The match is an exact string comparison against the value the database returned.
        If returnvalue = ridernumber Then
            Return False
        Else
            Return True
        End If
    End Function
    Sub addarider(ByRef onerider As Districtglobals.rider)
        ' The insert has no column list, so values must follow TblPerson's column order exactly:
        ' first, last, address, city, zip, team code, rider number, phones, email, an empty
        ' string, grade, another empty string, then district. getonerider reads by these same
        ' positions.
        Dim sqlstr As String = "Insert into TblPerson values( @firstname" _
            & ",@lastname" _
            & ",@address" _
            & ",@city" _
            & ",@zip" _
            & ",@teamcode" _
            & ",@ridernumber" _
            & ",@primaryphone" _
            & ",@secondaryphone" _
            & ",@email" _
            & ",''" _
            & ",@grade" _
            & ",'',@district)"

        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            ' Parameters bind by name. Every field left Nothing in onerider is stored as an empty
            ' string, so no column of a new rider row is null.
            addsqlparameter(sqlcommand, "@firstname", onerider.FirstName)
            addsqlparameter(sqlcommand, "@lastname", onerider.LastName)
            addsqlparameter(sqlcommand, "@address", onerider.Address)
            addsqlparameter(sqlcommand, "@city", onerider.City)
            addsqlparameter(sqlcommand, "@zip", onerider.Zip)
            addsqlparameter(sqlcommand, "@teamcode", onerider.TeamCode)
            addsqlparameter(sqlcommand, "@ridernumber", onerider.RiderNumber)
            addsqlparameter(sqlcommand, "@primaryphone", onerider.PrimaryPhone)
            addsqlparameter(sqlcommand, "@secondaryphone", onerider.SecondaryPhone)
            addsqlparameter(sqlcommand, "@email", onerider.email)
            addsqlparameter(sqlcommand, "@grade", onerider.Grade)
            addsqlparameter(sqlcommand, "@district", onerider.district)
            Try
                sqlconnection.Open()
                sqlcommand.CommandType = CommandType.Text
                sqlcommand.ExecuteNonQuery()
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in addarider.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in addarider.  The error was " & ex.Message)
            End Try
            sqlconnection.Close()
        End Using

    End Sub
    ''' <summary>
    ''' The match is on rider number and grade, which together are the key, as in checkonerider.
    ''' </summary>
    Sub deleterider(ByVal ridernumber As String, ByVal grade As String)
        ' Meet entries in Tblmeetriders for this number and grade are left in place. The row count
        ' is discarded, so deleting an unknown rider raises nothing.
        Dim sqlstr As String = "Delete from TblPerson where Ridernumber =  @ridernumber and Grade = @grade"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            addsqlparameter(sqlcommand, "@ridernumber", ridernumber)
            addsqlparameter(sqlcommand, "@grade", grade)
            Try
                sqlconnection.Open()
                sqlcommand.CommandType = CommandType.Text
                sqlcommand.ExecuteNonQuery()
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in deleterider.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in deleterider.  The error was " & ex.Message)
            End Try
            sqlconnection.Close()
        End Using
    End Sub

    ''' <summary>
    ''' The meet number has no declared type and is bound as its text form.
    ''' </summary>
    Sub deleteonemeetriders(ByVal meetnumber)
        ' Only this meet's entries go. deleteallmeetriders clears the entries of every meet.
        Dim sqlstr As String = "Delete from TblMeetRiders where Meet =  @meetnumber"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            addsqlparameter(sqlcommand, "@meetnumber", meetnumber)
            Try
                sqlconnection.Open()
                sqlcommand.CommandType = CommandType.Text
                sqlcommand.ExecuteNonQuery()
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in deleteonemeetriders.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in deleteonemeetriders.  The error was " & ex.Message)
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    Sub deleteallmeetriders()
        ' Clears every meet entry in one statement. The riders themselves, in TblPerson, are
        ' untouched.
        Dim sqlstr As String = "Delete from Tblmeetriders"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            Try
                sqlconnection.Open()
                sqlcommand.CommandType = CommandType.Text
                sqlcommand.ExecuteNonQuery()
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in deletemeetriders.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in deletemeetriders.  The error was " & ex.Message)
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    Sub deleteallriders()
        ' Empties TblPerson only. Meet entries, horses and coaches keep the rider numbers and team
        ' codes they already hold.
        Dim sqlstr As String = "Delete from Tblperson"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            Try
                sqlconnection.Open()
                sqlcommand.CommandType = CommandType.Text
                sqlcommand.ExecuteNonQuery()
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in deleteriders.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in deleteriders.  The error was " & ex.Message)
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Counts Tblmeetriders rows whose meet column equals the given value exactly.
    ''' </summary>
    Sub gettblmeetriderscount(ByVal meetname As String, ByRef ridercount As Integer)
        Dim sqlstr As String = "SELECT  count(*)  FROM Tblmeetriders where meet= @meetname"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            addsqlparameter(sqlcommand, "@meetname", meetname)

            Dim reader As SqlServerCe.SqlCeDataReader = Nothing
            Try
                sqlconnection.Open()
                reader = sqlcommand.ExecuteReader
                ' The count is reset before reading. count(*) gives one row, so the result is 0
                ' when no entry has this meet value.
                ridercount = 0
                reader.Read()
                If Not IsDBNull(reader.Item(0)) Then
                    ridercount = reader.Item(0)
                End If
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in getridercount.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in getridercount.  The error was " & ex.Message)
            Finally
                If Not IsNothing(reader) Then
                    reader.Close()
                End If
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Only riders whose grade text exactly equals TypeofMeet are counted.
    ''' </summary>
    Sub gettblpersonscount(ByVal TypeofMeet As String, ByRef personcount As Integer)
        ' Rows with a null grade never satisfy the equality test. Such riders are counted by
        ' getridercount but never here.
        Dim sqlstr As String = "SELECT  count(*)  FROM Tblperson where Grade= @grade"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            addsqlparameter(sqlcommand, "@grade", TypeofMeet)

            Dim reader As SqlServerCe.SqlCeDataReader = Nothing
            Try
                sqlconnection.Open()
                reader = sqlcommand.ExecuteReader
                personcount = 0
                reader.Read()
                If Not IsDBNull(reader.Item(0)) Then
                    personcount = reader.Item(0)
                End If
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in gettblpersonscount.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in gettblpersonscount.  The error was " & ex.Message)
            Finally
                If Not IsNothing(reader) Then
                    reader.Close()
                End If
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    ''' <summary>
    ''' count(*) always returns one row, so the read always finds a value.
    ''' </summary>
    Sub getnumbermeetpoints(ByVal meetnumber As String, ByRef count As Integer)
        Dim sqlstr As String = "select count(*) from tblmeetpoints where meetnumber =@meetnumber"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            addsqlparameter(sqlcommand, "@meetnumber", meetnumber)
            sqlconnection.Open()
            Dim reader As SqlServerCe.SqlCeDataReader = sqlcommand.ExecuteReader
            Try
                count = 0
                reader.Read()
                If Not IsDBNull(reader.Item(0)) Then
                    count = reader.Item(0)
                End If
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in getnumbermeetpoints.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in getnumbermeetpoints.  The error was " & ex.Message)
            Finally
                If Not IsNothing(reader) Then
                    reader.Close()
                End If
            End Try
            sqlconnection.Close()
        End Using
    End Sub


    ''' <summary>
    ''' Compacts the database in place, then copies its file into a DataBaseArchive folder under the
    ''' current directory. The copy's full path is returned through backuplocation.
    ''' </summary>
    Sub shrinkdatabase(ByRef backuplocation As String)

        Dim returnvalue As MsgBoxResult

        ' The stamp joins year, month, day and the current second, each padded to its full width,
        ' so two dates never give the same name.
        Dim todaysdate As String = Format(Now, "yyyyMMddss")
        Dim temp() As String
        Dim currentdirectory As String = System.IO.Directory.GetCurrentDirectory
        ' DistrictNumber comes from the shared globals, so archives for different districts get
        ' different file names, even when the date stamps are equal.
        Dim databasename As String = "District" & DistrictNumber & todaysdate & ".sdf"
        ' The engine is created before the Try. A failure while constructing it reaches the caller
        ' unwrapped, without the message box and without the error text in backuplocation.
        Dim engine As New SqlServerCe.SqlCeEngine(SqlConnectionSt)
        Try
            ' The folder is created relative to the current directory, which is the same folder as
            ' the absolute paths built below. CreateDirectory does nothing when the folder already
            ' exists.
            System.IO.Directory.CreateDirectory("DataBaseArchive")
            ' Compaction runs before the copy, so the archive gets the compacted file. Only
            ' SqlCeException is caught below, so a failure while creating the folder, deleting or
            ' copying reaches the caller uncaught.
            engine.Compact(SqlConnectionSt)
            ' Windows file names ignore case, so the DatabaseArchive spelling here and below names
            ' the same folder that CreateDirectory made as DataBaseArchive.
            If System.IO.File.Exists(currentdirectory & "\DatabaseArchive\" & databasename) Then
                returnvalue = MsgBox("Do you want to overwrite currentbackup ", MsgBoxStyle.YesNo, "Backup Exists")
                If returnvalue = MsgBoxResult.No Then
                    ' Answering No leaves backuplocation as the caller passed it and makes no
                    ' copy. The database has already been compacted by this point.
                    Exit Sub
                End If
                ' File.Copy will not write over an existing file, so the old backup is deleted
                ' first.
                System.IO.File.Delete(currentdirectory & "\DatabaseArchive\" & databasename)
                ' The text after the first equals sign is taken as the database file path, and the
                ' single quotes are stripped, so Data Source='District.sdf' yields District.sdf.
                ' This depends on the connection string holding only the data source keyword and
                ' its value.
                temp = Split(SqlConnectionSt, "=")
                temp(1) = Regex.Replace(temp(1), "'", "")
                ' The copy reads the file path taken from the connection string. A relative path
                ' resolves against the current directory, the same base used for the archive
                ' folder.
                System.IO.File.Copy(temp(1), currentdirectory & "\DatabaseArchive\" & databasename)

                ' backuplocation is set only after the copy succeeds. When the copy fails, the
                ' caller's value is left unchanged as the exception leaves.
                backuplocation = currentdirectory & "\DatabaseArchive\" & databasename


            Else
                ' The same split and quote stripping as the branch above, used when no archive
                ' with this name exists yet, so no prompt or delete is needed first.
                temp = Split(SqlConnectionSt, "=")
                temp(1) = Regex.Replace(temp(1), "'", "")
                System.IO.File.Copy(temp(1), currentdirectory & "\DatabaseArchive\" & databasename)
                backuplocation = currentdirectory & "\DatabaseArchive\" & databasename

            End If
        Catch sqlexc As SqlServerCe.SqlCeException
            ' The message box shows the engine's error text to the user before the routine
            ' returns, so the failure is reported both on screen and through backuplocation.
            returnvalue = MsgBox(sqlexc.Message, MsgBoxStyle.Critical, "error in backup")
            ' On an SQL error the caller gets this fixed text in place of a path, which is how it
            ' can tell failure from success.
            backuplocation = "error in backup"
            Exit Sub
        End Try
    End Sub
    Sub geteamcoaches(ByVal teamrecord As String, ByRef coachgrid As DataGridView)
        ' No ORDER BY is given, so coaches appear in engine order. Rows are appended to any the
        ' grid already holds.
        Dim sqlstr As String = "SELECT FirstName, LastName,Position FROM TblCoach where teamcode = @teamcode"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            addsqlparameter(sqlcommand, "@teamcode", teamrecord)
            sqlconnection.Open()
            Dim reader As SqlServerCe.SqlCeDataReader = sqlcommand.ExecuteReader
            Try
                Do While reader.Read
                    ' Every row is added, including one with a null first name, whereas the other
                    ' grid loaders here skip any row whose first column is null.
                    coachgrid.Rows.Add(reader.Item(0), reader.Item(1), reader.Item(2))
                Loop
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in geteamcoaches.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in geteamcoaches.  The error was " & ex.Message)
            Finally
                If Not IsNothing(reader) Then
                    reader.Close()
                End If
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    Sub getteamhorses(ByVal teamrecord As String, ByRef horsegrid As DataGridView)
        ' Both placeholders receive teamrecord, so the OR compares the same value twice and acts
        ' as a single equality test on teamcode.
        Dim sqlstr As String = "SELECT Horsename,ridernumber,HorseRegistration  FROM TblHorse where teamcode = @teamcode or teamcode = @teamnumber"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            addsqlparameter(sqlcommand, "@teamcode", teamrecord)
            addsqlparameter(sqlcommand, "@teamnumber", teamrecord)
            Dim reader As SqlServerCe.SqlCeDataReader = Nothing
            Try
                sqlconnection.Open()
                reader = sqlcommand.ExecuteReader
                Do While reader.Read
                    If Not IsDBNull(reader.Item(0)) Then
                        ' Grid columns receive horse name, rider number and registration, in that
                        ' order. The grid needs at least three columns.
                        horsegrid.Rows.Add(reader.Item(0), reader.Item(1), reader.Item(2))
                    End If
                Loop
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in getteamhorses.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in getteamhorses.  The error was " & ex.Message)
            Finally
                If Not IsNothing(reader) Then
                    reader.Close()
                End If
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    Sub deleteeverymeetpoints()
        ' Empties Tblmeetpoints for every meet. deleteonemeetpoints removes only one meet's rows.
        Dim sqlstr As String = "Delete from Tblmeetpoints"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            Try
                sqlconnection.Open()
                sqlcommand.CommandType = CommandType.Text
                sqlcommand.ExecuteNonQuery()
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in deletemeetpoints.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in deletemeetpoints.  The error was " & ex.Message)
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    Sub deleteonemeetpoints(ByVal meetnumber)
        ' The untyped meetnumber is bound as its text form and must equal the stored Meetnumber
        ' exactly. No rows match when it does not.
        Dim sqlstr As String = "Delete from Tblmeetpoints where Meetnumber =  @meetnumber"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            addsqlparameter(sqlcommand, "@meetnumber", meetnumber)
            Try
                sqlconnection.Open()
                sqlcommand.CommandType = CommandType.Text
                sqlcommand.ExecuteNonQuery()
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in deleteonemeetpoints.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in deleteonemeetpoints.  The error was " & ex.Message)
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    Sub deleteallmeetscheduling()
        ' Empties Tblmeetscheduling for all meets. deleteonemeetschedule limits the removal to one
        ' meet number.
        Dim sqlstr As String = "Delete from Tblmeetscheduling"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            Try
                sqlconnection.Open()
                sqlcommand.CommandType = CommandType.Text
                sqlcommand.ExecuteNonQuery()
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in deletemeetscheduling.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in deletemeetscheduling.  The error was " & ex.Message)
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    Sub deleteonemeetschedule(ByVal meetnumber)
        ' Only the rows with this meet number are removed. The untyped argument is bound as its
        ' text form.
        Dim sqlstr As String = "Delete from Tblmeetscheduling where Meetnumber =  @meetnumber"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            addsqlparameter(sqlcommand, "@meetnumber", meetnumber)
            Try
                sqlconnection.Open()
                sqlcommand.CommandType = CommandType.Text
                sqlcommand.ExecuteNonQuery()
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in deleteonemeetscheduling.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in deleteonemeetscheduling.  The error was " & ex.Message)
            End Try
            sqlconnection.Close()
        End Using
    End Sub

    Sub deleteallcoaches()
        ' Empties TblCoach. Team rows are kept, so team coach grids then come back empty.
        Dim sqlstr As String = "Delete from Tblcoach"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            Try
                sqlconnection.Open()
                sqlcommand.CommandType = CommandType.Text
                sqlcommand.ExecuteNonQuery()
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in deletecoaches.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in deletecoach.  The error was " & ex.Message)
            End Try
            sqlconnection.Close()
        End Using
    End Sub

    Sub deleteallhorses()
        ' Empties TblHorse. Riders and teams are unaffected, and gethorses then shows no rows.
        Dim sqlstr As String = "Delete from Tblhorse"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            Try
                sqlconnection.Open()
                sqlcommand.CommandType = CommandType.Text
                sqlcommand.ExecuteNonQuery()
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in deletehorses.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in deletehorses.  The error was " & ex.Message)
            End Try
            sqlconnection.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Only the first matching row is used. When none exists, team keeps the caller's value because
    ''' the no-row message is swallowed.
    ''' </summary>
    Sub getcurrentdivisionasignment(ByVal division As String, ByVal classnumber As String, ByRef team As String)
        Dim sqlstr As String = "SELECT judgeteamid FROM Tbljudgesclass where classnumber =@classnumber and division = @division"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            ' The class number is a String here, while getjudgeassignments takes an Integer for
            ' the same column. Both reach the database as text.
            addsqlparameter(sqlcommand, "@classnumber", classnumber)
            addsqlparameter(sqlcommand, "@division", division)
            sqlconnection.Open()
            Dim reader As SqlServerCe.SqlCeDataReader = sqlcommand.ExecuteReader
            Try
                reader.Read()
                If Not IsDBNull(reader.Item(0)) Then
                    ' The id is trimmed so padded values compare cleanly with ids read elsewhere.
                    team = Trim(reader.Item(0))
                End If
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in getcurrentdivisionasignment.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                If ex.Message <> "No data exists for the row/column." Then
                    Throw New Exception("There was an error in getcurrentdivisionasignment.  The error was " & ex.Message)
                End If
            Finally
                If Not IsNothing(reader) Then
                    reader.Close()
                End If
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    ''' <summary>
    ''' The caller's array must have at least one slot. It grows while two slots are still free, and
    ''' slots past the last judge are left as they were.
    ''' </summary>
    Sub getalljudges(ByRef alljudges() As Districtglobals.Judge)
        ' Columns are read by position 0 through 8. This matches the order addajudge inserts them
        ' in, with the id first and the memo last.
        Dim sqlstr As String = "SELECT *  FROM Tbljudges order by JudgeId"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            sqlconnection.Open()
            Dim counter As Integer = 0
            Dim reader As SqlServerCe.SqlCeDataReader = sqlcommand.ExecuteReader
            Try
                Do While reader.Read
                    If Not IsDBNull(reader.Item(0)) Then
                        ' JudgeId is trimmed here, but getonejudge and getajudge store it
                        ' untrimmed.
                        alljudges(counter).JudgeId = Trim(reader.Item(0))
                        ' Only the id is null-checked. The other eight columns are copied as read
                        ' into the slot.
                        alljudges(counter).FirstName = reader.Item(1)
                        alljudges(counter).LastName = reader.Item(2)
                        alljudges(counter).Address = reader.Item(3)
                        alljudges(counter).City = reader.Item(4)
                        alljudges(counter).Zip = reader.Item(5)
                        alljudges(counter).PrimaryPhone = reader.Item(6)
                        alljudges(counter).Email = reader.Item(7)
                        alljudges(counter).memo = reader.Item(8)

                        counter += 1

                        ' With eleven slots, the ninth judge makes counter 9, which equals the
                        ' bound 10 minus 1, and the array grows to bound 19.
                        If counter >= UBound(alljudges, 1) - 1 Then
                            ReDim Preserve alljudges(counter + 10)
                        End If
                    End If
                Loop
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in getalljudges.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in getalljudges.  The error was " & ex.Message)
            Finally
                If Not IsNothing(reader) Then
                    reader.Close()
                End If
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    Sub getjudges(ByRef judgegrid As DataGridView)
        ' No ORDER BY is given, unlike getalljudges, so grid rows follow engine order and are
        ' appended to any existing rows.
        Dim sqlstr As String = "SELECT *  FROM Tbljudges "
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)

            sqlconnection.Open()
            Dim reader As SqlServerCe.SqlCeDataReader = sqlcommand.ExecuteReader
            Try
                Do While reader.Read
                    If Not IsDBNull(reader.Item(0)) Then
                        ' Grid columns receive first name, last name, phone, email and judge id,
                        ' in that order.
                        judgegrid.Rows.Add(reader.Item(1), reader.Item(2), reader.Item(6), reader.Item(7), reader.Item(0))
                    End If
                Loop
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in getjudges.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in getjudges.  The error was " & ex.Message)
            Finally
                If Not IsNothing(reader) Then
                    reader.Close()
                End If
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    ''' <summary>
    ''' judgerecord must be "first,last". If several judges share the name, the last row read wins.
    ''' </summary>
    Sub getonejudge(ByRef judgerecord As String, ByRef onejudge As Districtglobals.Judge)
        ' Only the first two parts are used. A record with extra commas still runs, with the
        ' second part taken as the last name, while a record with no comma fails at temp1(1)
        ' before the Try.
        Dim temp1() As String = Split(judgerecord, ",")
        Dim sqlstr As String = "SELECT *  FROM TblJudges where FirstName = @firstname and LastName = @lastname"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            addsqlparameter(sqlcommand, "@firstname", temp1(0))
            addsqlparameter(sqlcommand, "@lastname", temp1(1))
            sqlconnection.Open()

            Dim reader As SqlServerCe.SqlCeDataReader = sqlcommand.ExecuteReader
            Try
                Do While reader.Read
                    If Not IsDBNull(reader.Item(0)) Then
                        onejudge.JudgeId = reader.Item(0)
                        onejudge.FirstName = reader.Item(1)
                        onejudge.LastName = reader.Item(2)
                        onejudge.Address = reader.Item(3)
                        onejudge.City = reader.Item(4)
                        onejudge.Zip = reader.Item(5)
                        onejudge.PrimaryPhone = reader.Item(6)
                        onejudge.Email = reader.Item(7)
                        onejudge.memo = reader.Item(8)
                    End If
                Loop
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in getonejudges.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in getonejudge.  The error was " & ex.Message)
            Finally
                If Not IsNothing(reader) Then
                    reader.Close()
                End If
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    ''' <summary>
    ''' An unknown id raises an exception, since this routine does not catch the no-row message.
    ''' </summary>
    Sub getajudge(ByRef judgeid As String, ByRef onejudge As Districtglobals.Judge)

        ' The id is matched exactly as given, without trimming, against the JudgeId column.
        Dim sqlstr As String = "SELECT *  FROM TblJudges where judgeid = @judgeid"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            addsqlparameter(sqlcommand, "@judgeid", judgeid)
            sqlconnection.Open()
            Dim reader As SqlServerCe.SqlCeDataReader = sqlcommand.ExecuteReader
            Try
                reader.Read()
                If Not IsDBNull(reader.Item(0)) Then
                    onejudge.JudgeId = reader.Item(0)
                    onejudge.FirstName = reader.Item(1)
                    onejudge.LastName = reader.Item(2)
                    onejudge.Address = reader.Item(3)
                    onejudge.City = reader.Item(4)
                    onejudge.Zip = reader.Item(5)
                    onejudge.PrimaryPhone = reader.Item(6)
                    onejudge.Email = reader.Item(7)
                    onejudge.memo = reader.Item(8)
                End If
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in getajudges.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in getajudge.  The error was " & ex.Message)
            Finally
                If Not IsNothing(reader) Then
                    reader.Close()
                End If
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    ''' <summary>
    ''' The row is found by judge id, so this routine cannot change the id.
    ''' </summary>
    Sub updateonejudge(ByVal onejudge As Districtglobals.Judge)
        ' Every field except the id is written. A Nothing field becomes an empty string through
        ' addsqlparameter and overwrites what was stored.
        Dim sqlstr As String = "UPDATE Tbljudges SET FirstName  = @firstname" _
            & ",LastName = @lastname" _
            & ",Address  = @address" _
            & ",City  = @city" _
            & ",Zip  = @zip" _
            & ",PrimaryPhone  = @primaryphone" _
            & ",Email  = @email" _
            & ",memo  = @memo" _
            & " WHERE judgeId  = @judgeid"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            addsqlparameter(sqlcommand, "@firstname", onejudge.FirstName)
            addsqlparameter(sqlcommand, "@lastname", onejudge.LastName)
            addsqlparameter(sqlcommand, "@address", onejudge.Address)
            addsqlparameter(sqlcommand, "@city", onejudge.City)
            addsqlparameter(sqlcommand, "@zip", onejudge.Zip)
            addsqlparameter(sqlcommand, "@primaryphone", onejudge.PrimaryPhone)
            addsqlparameter(sqlcommand, "@email", onejudge.Email)
            addsqlparameter(sqlcommand, "@memo", onejudge.memo)
            addsqlparameter(sqlcommand, "@judgeid", onejudge.JudgeId)
            Try
                sqlconnection.Open()
                sqlcommand.CommandType = CommandType.Text
                sqlcommand.ExecuteNonQuery()
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in updateonejudge.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in updateonejudge.  The error was " & ex.Message)
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    ''' <summary>
    ''' The insert depends on TblJudges' column order, with the judge id first and the memo last.
    ''' </summary>
    Sub addajudge(ByVal onejudge As Districtglobals.Judge)
        Dim sqlstr As String = "insert into TblJudges values (@judgeid" _
            & ",@firstname" _
            & ",@lastname" _
            & ",@address" _
            & ",@city" _
            & ",@zip" _
            & ",@primaryphone" _
            & ",@email" _
            & ",@memo)"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            ' Nothing here checks whether the id is already used. getnextjudgeid offers one above
            ' the highest numeric id stored.
            addsqlparameter(sqlcommand, "@judgeid", onejudge.JudgeId)
            addsqlparameter(sqlcommand, "@firstname", onejudge.FirstName)
            addsqlparameter(sqlcommand, "@lastname", onejudge.LastName)
            addsqlparameter(sqlcommand, "@address", onejudge.Address)
            addsqlparameter(sqlcommand, "@city", onejudge.City)
            addsqlparameter(sqlcommand, "@zip", onejudge.Zip)
            addsqlparameter(sqlcommand, "@primaryphone", onejudge.PrimaryPhone)
            addsqlparameter(sqlcommand, "@email", onejudge.Email)
            addsqlparameter(sqlcommand, "@memo", onejudge.memo)
            Try
                sqlconnection.Open()
                sqlcommand.CommandType = CommandType.Text
                sqlcommand.ExecuteNonQuery()
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in addajudge.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in addajudge.  The error was " & ex.Message)
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    Sub deletealljudgeteams()
        ' Empties TblJudgesTeams. Class assignments in TbljudgesClass still hold their judge team
        ' ids afterwards.
        Dim sqlstr As String = "Delete from Tbljudgesteams"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            Try
                sqlconnection.Open()
                sqlcommand.CommandType = CommandType.Text
                sqlcommand.ExecuteNonQuery()
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in deletealljudgeteams.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in deletealljudgeteams.  The error was " & ex.Message)
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    Sub clearalljudgeclasses()
        ' Removes class assignments for every division. clearjudgeclasses limits the removal to
        ' one division.
        Dim sqlstr As String = "Delete from TbljudgesClass"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            Try
                sqlconnection.Open()
                sqlcommand.CommandType = CommandType.Text
                sqlcommand.ExecuteNonQuery()
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in clearjudgeclasses.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in clearjudgeclasses.  The error was " & ex.Message)
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    Sub deletejudge(ByVal JudgeId As String)
        ' Judge teams in TblJudgesTeams that name this id in either judge column are left as they
        ' are.
        Dim sqlstr As String = "Delete from Tbljudges WHERE judgeId  = @judgeid"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            addsqlparameter(sqlcommand, "@judgeid", JudgeId)
            Try
                sqlconnection.Open()
                sqlcommand.CommandType = CommandType.Text
                sqlcommand.ExecuteNonQuery()
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in deletejudge.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in deletejudge.  The error was " & ex.Message)
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Same scheme as getnextteamcode, applied to judge ids. For ids "2", "9" and "10", "11" is
    ''' returned.
    ''' </summary>
    Sub getnextjudgeid(ByRef judgeid As String)
        ' The same buffer and growth as getnextteamcode: 51 slots to start, growing by eleven
        ' whenever the last slot is filled.
        Dim maxcode(50) As String
        Dim counter As Integer = 0
        Dim max As Integer = 0
        Dim sqlstr As String = "SELECT judgeid FROM Tbljudges order by judgeid + 0 Desc"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            sqlconnection.Open()
            Dim reader As SqlServerCe.SqlCeDataReader = sqlcommand.ExecuteReader
            Try

                Do While reader.Read
                    If Not IsDBNull(reader.Item(0)) Then
                        maxcode(counter) = reader.Item(0)
                        counter += 1
                        If counter > UBound(maxcode, 1) Then
                            ReDim Preserve maxcode(counter + 10)
                        End If
                    End If
                Loop
                ' The trim keeps every id read plus one empty slot at the end, as in
                ' getnextteamcode, before the numeric scan.
                ReDim Preserve maxcode(counter)
                Array.Sort(maxcode)
                Dim ubmax As Integer = UBound(maxcode, 1)
                counter = 0
                Do While counter <= ubmax
                    ' The comparison is numeric because max is an Integer, so a judge id that is
                    ' not a number makes this call fail.
                    If max < maxcode(counter) Then
                        max = maxcode(counter)
                    End If
                    counter += 1
                Loop
                judgeid = max + 1
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in getnextteamcode.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                If ex.Message = "No data exists for the row/column." Then
                    ' The no-row message gives 1 as the first id. Every other error, including an
                    ' id that is not a number, is rethrown.
                    judgeid = 1
                Else
                    Throw New Exception("There was an error in getnextteamcode..  The error was " & ex.Message)
                End If

            Finally
                If Not IsNothing(reader) Then
                    reader.Close()
                End If
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    ''' <summary>
    ''' The caller's array must have at least one slot. Slots after the last number are left as they
    ''' were.
    ''' </summary>
    Sub getdistinctjudgenumbers(ByRef judgenumber() As String)
        Dim counter As Integer = 0
        ' DISTINCT with ORDER BY returns each stored judge number once, sorted as the column's
        ' type sorts them.
        Dim sqlstr As String = "select distinct judgenumber from tblmeetpoints order by judgenumber"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            sqlconnection.Open()
            Dim reader As SqlServerCe.SqlCeDataReader = sqlcommand.ExecuteReader
            Try
                Do While reader.Read
                    If Not IsDBNull(reader.Item(0)) Then
                        ' DISTINCT is applied before the trim, so values differing only in padding
                        ' come back as repeated entries.
                        judgenumber(counter) = Trim(reader.Item(0))
                        counter += 1
                        ' Growth happens once the last slot is filled and adds eleven slots, so
                        ' the caller's trailing slots keep their old values.
                        If counter > UBound(judgenumber, 1) Then
                            ReDim Preserve judgenumber(counter + 10)
                        End If
                    End If
                Loop
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in getdistinctjudgenumbers.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in getdistinctjudgenumbers.  The error was " & ex.Message)
            Finally
                If Not IsNothing(reader) Then
                    reader.Close()
                End If
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Layout per column: row 0 holds judge 1, row 1 holds judge 2, and row 2 holds the judge team
    ''' id.
    ''' </summary>
    Sub getjudgeteams(ByRef judgeteams(,) As String)
        ' The array's first dimension must end at 2. The growth below keeps three rows, and ReDim
        ' Preserve cannot change that dimension.
        Dim sqlstr As String = "SELECT  Judgeteam,Judge1Id,Judge2Id FROM TblJudgesTeams order by Judgeteam asc"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            sqlconnection.Open()
            Dim reader As SqlServerCe.SqlCeDataReader = sqlcommand.ExecuteReader
            Dim counter As Integer = 0
            Try
                Do While reader.Read
                    ' Teams with a null team id are skipped and take no column.
                    If Not IsDBNull(reader.Item(0)) Then
                        judgeteams(0, counter) = Trim(reader.Item(1))
                        judgeteams(1, counter) = Trim(reader.Item(2))
                        judgeteams(2, counter) = Trim(reader.Item(0))
                        counter += 1
                        ' Growth uses the second dimension, the only one ReDim Preserve may
                        ' change. It happens as soon as the last index is reached, so one free
                        ' column always remains.
                        If counter >= UBound(judgeteams, 2) Then
                            ReDim Preserve judgeteams(2, counter + 10)
                        End If
                    End If
                Loop
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in getjudgeteams.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in getjudgeteams.  The error was " & ex.Message)
            Finally
                If Not IsNothing(reader) Then
                    reader.Close()
                End If
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    ''' <summary>
    ''' The values follow TblJudgesTeams' column order: team, judge 1, judge 2.
    ''' </summary>
    Sub insertjudgeteams(ByVal judgeteam As String, ByVal judge1Id As String, ByVal judge2id As String)
        ' No check for an existing judge team happens here. Each call adds a row with the three
        ' ids as given.
        Dim sqlstr As String = "insert into TblJudgesTeams values (@judgeteam,@judge1id,@judge2id)"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            addsqlparameter(sqlcommand, "@judgeteam", judgeteam)
            addsqlparameter(sqlcommand, "@judge1id", judge1Id)
            addsqlparameter(sqlcommand, "@judge2id", judge2id)
            Try
                sqlconnection.Open()
                sqlcommand.CommandType = CommandType.Text
                sqlcommand.ExecuteNonQuery()
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in insertjudgeteams.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in insertjudgeteams.  The error was " & ex.Message)
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Only the class assignments for this division are removed. clearalljudgeclasses removes them
    ''' for every division.
    ''' </summary>
    Sub clearjudgeclasses(ByVal judgedivision As String)
        Dim sqlstr As String = "Delete from TbljudgesClass WHERE  division = @division"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            ' Rows of other divisions stay. The division text must match exactly for a row to be
            ' removed.
            addsqlparameter(sqlcommand, "@division", judgedivision)
            Try
                sqlconnection.Open()
                sqlcommand.CommandType = CommandType.Text
                sqlcommand.ExecuteNonQuery()
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in clearjudgeclasses.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in clearjudgeclasses.  The error was " & ex.Message)
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    ''' <summary>
    ''' The class id is bound as text, and the fourth column is always stored as an empty string.
    ''' </summary>
    Sub insertjudgeclasses(ByVal judgeteamid As String, ByVal judgedivision As String, ByVal classid As Integer)
        ' The values follow TblJudgesclass column order: judge team id, class id, division, then
        ' the fourth column, always stored empty.
        Dim sqlstr As String = "insert into TblJudgesclass values (@judgeteamid,@classid,@division,'')"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            addsqlparameter(sqlcommand, "@judgeteamid", judgeteamid)
            addsqlparameter(sqlcommand, "@classid", classid)
            addsqlparameter(sqlcommand, "@division", judgedivision)
            Try
                sqlconnection.Open()
                sqlcommand.CommandType = CommandType.Text
                sqlcommand.ExecuteNonQuery()
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in insertjudgeclasses.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in insertjudgeclasses.  The error was " & ex.Message)
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Arrays are references, so the caller sees these writes even though the parameter is ByVal.
    ''' The array is never grown, so its second dimension must already hold one column per class row
    ''' for the division. Row 0 gets the judge team id and row 1 the class number.
    ''' </summary>
    Sub getjudgeclasses(ByVal judgeteamid(,) As String, ByVal judgedivision As String)
        Dim sqlstr As String = "select judgeteamid, classnumber from tbljudgesclass where division = @division order by classnumber asc"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            addsqlparameter(sqlcommand, "@division", judgedivision)
            sqlconnection.Open()
            Dim reader As SqlServerCe.SqlCeDataReader = sqlcommand.ExecuteReader
            ' counter is not initialised explicitly. Integer defaults to 0, so the first class row
            ' goes to column 0.
            Dim counter As Integer
            Try
                Do While reader.Read
                    ' Rows with a null judge team id are skipped and take no column.
                    If Not IsDBNull(reader.Item(0)) Then
                        judgeteamid(0, counter) = Trim(reader.Item(0))
                        judgeteamid(1, counter) = Trim(reader.Item(1))
                        counter += 1
                    End If
                Loop
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in getjudgeclasses.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in getjudgeclasses.  The error was " & ex.Message)
            End Try
            sqlconnection.Close()
        End Using
    End Sub
    ''' <summary>
    ''' If several rows match, the last one read wins. When none match, judgeid keeps the caller's
    ''' value.
    ''' </summary>
    Sub getjudgeassignments(ByVal judgedivision As String, ByVal classnumber As Integer, ByRef judgeid As String)
        Dim sqlstr As String = "select judgeteamid from tbljudgesclass where division = @division and classnumber = @classnumber"
        Using sqlconnection As New SqlServerCe.SqlCeConnection(SqlConnectionSt)
            Dim sqlcommand As New SqlServerCe.SqlCeCommand(sqlstr, sqlconnection)
            addsqlparameter(sqlcommand, "@division", judgedivision)
            ' classnumber is an Integer and is bound as its text form, just as
            ' getcurrentdivisionasignment binds its String class number.
            addsqlparameter(sqlcommand, "@classnumber", classnumber)
            sqlconnection.Open()
            Dim reader As SqlServerCe.SqlCeDataReader = sqlcommand.ExecuteReader
            Try
                Do While reader.Read
                    If Not IsDBNull(reader.Item(0)) Then
                        ' The id is stored untrimmed here, whereas getcurrentdivisionasignment
                        ' trims the same column.
                        judgeid = reader.Item(0)
                    End If
                Loop
            Catch sqlexcep As SqlServerCe.SqlCeException
                Throw New Exception("There was an SQL error in getjudgeassignments.  The error was " & sqlexcep.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in getjudgeassignments.  The error was " & ex.Message)
            End Try
            sqlconnection.Close()
        End Using
    End Sub

End Module
