' Reads and writes the SQL Server Compact tables for senior and junior classes (TblsClass,
' TbljClass), meet riders (tblmeetriders) and judged points (tblmeetpoints), moving rows into and
' out of arrays the caller passes ByRef. Each method opens its own connection from SqlConnectionSt
' inside a Using block, runs one command (or one per array element in the update and insert
' loops), and closes it, so no connection or transaction is held between calls. Readers fill
' arrays from index 0 and grow them with ReDim Preserve to counter + 10, so callers must pass an
' already allocated array and treat trailing elements as unused. Several calls also read the
' shared currentmeet settings, and points rows are keyed by class, judge and division indexes that
' the insert, delete and read methods all use in the same way. Errors are caught and rethrown as
' plain Exception objects whose message names the method, without the original exception attached.
Imports System.Data.SqlServerCe
Imports System.Text.RegularExpressions


Module schedulesqlcalls

    Dim matches As MatchCollection


#Region "Junior/Senior Classes"

    Private pattern As String = "'"

    ''' <summary>
    ''' Loads each TblsClass row with a non-null class number into smeetclass from index 0, in
    ''' class-number order. The number of rows read is not returned, and slots after the last row
    ''' keep whatever they held before the call.
    ''' </summary>
    Public Sub getsclasses(ByRef smeetclass() As seniorclass)
        Dim selstring As String
        Dim counter As Integer


        selstring = "SELECT sClassNumber,sclassname,smaxentries,simagepath FROM TblsClass order by sClassnumber"

        Using mclassconnect As New SqlCeConnection(SqlConnectionSt)

            Dim cmdmeetclasses As New SqlCeCommand(selstring, mclassconnect)

            ' Open and ExecuteReader run before the Try, so a connection or query failure reaches
            ' the caller as the original exception, not as the wrapped message below.
            mclassconnect.Open()

            Dim drd As SqlCeDataReader = cmdmeetclasses.ExecuteReader


            Try
                ' Always call Read before accessing data.
                counter = 0
                While drd.Read()

                    ' A row with a NULL class number is not copied, and counter advances only for
                    ' copied rows, so the filled part of the array has no gaps.
                    If IsDBNull(drd.Item(0)) = False Then


                        smeetclass(counter).classnumber = drd.Item(0)
                        smeetclass(counter).classname = drd.Item(1)
                        smeetclass(counter).numberentries = drd.Item(2)
                        smeetclass(counter).picname = drd.Item(3)

                        counter = counter + 1

                        ' Growth happens as soon as counter reaches UBound: with UBound 5, the
                        ' fifth row makes counter 5, which equals 5, so the array becomes indexes
                        ' 0 to 15 before the sixth row is written at index 5.
                        If counter >= UBound(smeetclass) Then
                            ReDim Preserve smeetclass(counter + 10)
                        End If

                    End If

                End While

            Catch ex As SqlCeException
                Throw New Exception("There was an SQL error in getsclasses.  The error was " & ex.Message)

            Catch ex As Exception
                Throw New Exception("There was an error in getsclasses ..  The error was " & ex.Message)

            Finally

                ' Closing the reader in Finally releases it even when a row fails to convert,
                ' before the connection itself is closed.
                If IsNothing(drd) = False Then


                    drd.Close()

                End If

            End Try
            mclassconnect.Close()

        End Using

    End Sub


    ''' <summary>
    ''' Writes each element back to the TblsClass row with the same class number, using one
    ''' connection and one UPDATE per element. Elements whose classname is empty or Nothing (VB
    ''' compares Nothing as equal to "") are skipped, which passes over the spare slots the loaders
    ''' leave at the end. An element whose class number matches no row changes nothing; no rows are
    ''' inserted.
    ''' </summary>
    Public Sub Updatesclasses(ByRef smeetclass() As seniorclass)
        Dim updatestring As String
        Dim counter As Integer

        For counter = 0 To UBound(smeetclass)
            If smeetclass(counter).classname <> "" Then

                ' The entry count and class number are concatenated into the SQL as quoted
                ' literals, while the name and image path go in as parameters, with a Nothing
                ' picname sent as an empty string.
                updatestring = "update TblsClass set sclassname = @classname, smaxentries ='" & smeetclass(counter).numberentries & "',simagepath = @picname" _
                                & " where sclassnumber = '" & smeetclass(counter).classnumber & "'"


                Using mclassconnect As New SqlCeConnection(SqlConnectionSt)

                    Dim cmdmeetclasses As New SqlCeCommand(updatestring, mclassconnect)
                    cmdmeetclasses.Parameters.AddWithValue("@classname", smeetclass(counter).classname)
                    cmdmeetclasses.Parameters.AddWithValue("@picname", If(smeetclass(counter).picname, ""))

                    Try
                        mclassconnect.Open()

                        cmdmeetclasses.CommandType = CommandType.Text
                        ' An exception on one element stops the loop: elements before it stay
                        ' updated and later ones are not written.
                        cmdmeetclasses.ExecuteNonQuery()


                    Catch ex As SqlCeException
                        Throw New Exception("There was an SQL error in Updatesclasses.  The error was " & ex.Message)

                    Catch ex As Exception
                        Throw New Exception("There was an error in Updatesclasses.  The error was " & ex.Message)

                    Finally

                    End Try

                    mclassconnect.Close()

                End Using

            End If

        Next
    End Sub

    ''' <summary>
    ''' Loads TbljClass rows into jmeetclass from index 0, ordered by standardorder when
    ''' currentmeet.StandardOrModified is exactly "Standard" and by modifiedorder for any other
    ''' value, including the same word in different case. Rows with a NULL class number are skipped,
    ''' and the array grows under the same counter &gt;= UBound rule as getsclasses.
    ''' </summary>
    Public Sub getjclasses(ByRef jmeetclass() As juniorclass)
        Dim selstring As String
        Dim counter As Integer


        selstring = "SELECT jClassNumber,jmaxentries,jimagepath,jclassname,ghost,standardorder,modifiedorder FROM TbljClass"
        Using mclassconnect As New SqlCeConnection(SqlConnectionSt)

            If currentmeet.StandardOrModified = "Standard" Then
                selstring = selstring & " order by standardorder "
            Else
                selstring = selstring & " order by modifiedorder "
            End If

            Dim cmdmeetclasses As New SqlCeCommand(selstring, mclassconnect)

            mclassconnect.Open()

            Dim drd As SqlCeDataReader = cmdmeetclasses.ExecuteReader

            Try
                counter = 0
                While drd.Read()

                    If IsDBNull(drd.Item(0)) = False Then


                        jmeetclass(counter).classnumber = drd.Item(0)
                        jmeetclass(counter).numberentries = drd.Item(1)
                        jmeetclass(counter).picname = drd.Item(2)
                        jmeetclass(counter).classname = drd.Item(3)
                        ' ghost is the only column here checked for NULL: NULL becomes an empty
                        ' string and any other value is trimmed.
                        If IsDBNull(drd.Item(4)) = True Then
                            jmeetclass(counter).ghost = ""
                        Else
                            jmeetclass(counter).ghost = Trim(drd.Item(4))
                        End If
                        jmeetclass(counter).standardorder = drd.Item(5)
                        jmeetclass(counter).modifiedorder = drd.Item(6)
                        counter = counter + 1

                        If counter >= UBound(jmeetclass) Then
                            ReDim Preserve jmeetclass(counter + 10)
                        End If

                    End If

                End While

            Catch ex As SqlCeException
                Throw New Exception("There was an SQL error in getjclasses.  The error was " & ex.Message)

            Catch ex As Exception
                Throw New Exception("There was an error in getjclasses ..  The error was " & ex.Message)

            Finally

                If IsNothing(drd) = False Then


                    drd.Close()

                End If

            End Try
            mclassconnect.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Writes each named element back to its TbljClass row matched by class number, including both
    ''' ordering columns, so a reordering done in memory is saved for whichever order getjclasses
    ''' uses next. Elements with an empty name are skipped as in Updatesclasses, and each element
    ''' gets its own connection and UPDATE.
    ''' </summary>
    Public Sub Updatejclasses(ByRef jmeetclass() As juniorclass)
        Dim updatestring As String
        Dim counter As Integer

        For counter = 0 To UBound(jmeetclass)
            If jmeetclass(counter).classname <> "" Then

                ' numberentries, standardorder, modifiedorder and the class number are embedded as
                ' quoted literals; name, image path and ghost are parameters, each sent as "" when
                ' Nothing.
                updatestring = "update TbljClass set jclassname = @classname, jmaxentries ='" & jmeetclass(counter).numberentries & "',jimagepath = @picname" _
                                                     & ", ghost = @ghost" _
                                                     & ",standardorder ='" & jmeetclass(counter).standardorder & "',modifiedorder ='" _
                                                     & jmeetclass(counter).modifiedorder _
                                & "'where jclassnumber = '" & jmeetclass(counter).classnumber & "'"

                Using mclassconnect As New SqlCeConnection(SqlConnectionSt)

                    Dim cmdmeetclasses As New SqlCeCommand(updatestring, mclassconnect)
                    cmdmeetclasses.Parameters.AddWithValue("@classname", jmeetclass(counter).classname)
                    cmdmeetclasses.Parameters.AddWithValue("@picname", If(jmeetclass(counter).picname, ""))
                    cmdmeetclasses.Parameters.AddWithValue("@ghost", If(jmeetclass(counter).ghost, ""))

                    Try
                        mclassconnect.Open()

                        cmdmeetclasses.CommandType = CommandType.Text
                        cmdmeetclasses.ExecuteNonQuery()


                    Catch ex As SqlCeException
                        Throw New Exception("There was an SQL error in Updatesclasses.  The error was " & ex.Message)

                    Catch ex As Exception
                        Throw New Exception("There was an error in Updatesclasses.  The error was " & ex.Message)

                    Finally

                    End Try

                    mclassconnect.Close()
                End Using

            End If

        Next
    End Sub
#End Region

#Region "Meet Riders"
    ''' <summary>
    ''' Returns one teamring per distinct combination of team name, code, division and event1ring
    ''' among the meet's riders, ordered by team code, so a team whose riders sit in two rings
    ''' appears twice. meetnumber is only read, despite being ByRef. The array grows only after its
    ''' last slot is written: with UBound 3, rows fill 0 to 3, counter becomes 4, and the array
    ''' grows to indexes 0 to 14.
    ''' </summary>
    Public Sub getteamrings(ByRef meetnumber As String, ByRef meetrings() As teamring)
        Dim selstring As String
        Dim counter As Integer

        ' event1ring <> '' excludes empty rings and also NULL rings, because a comparison with
        ' NULL is never true.
        selstring = "select distinct teamname,teamcode,teamdivision, event1ring from tblmeetriders where meet = @meetnumber and event1ring <> ''  order by teamcode"

        Using SqlConnectionmeetriders As New SqlCeConnection(SqlConnectionSt)

            Dim cmdgetmeetriders As New SqlCeCommand(selstring, SqlConnectionmeetriders)
            cmdgetmeetriders.Parameters.AddWithValue("@meetnumber", If(meetnumber, ""))

            SqlConnectionmeetriders.Open()

            Dim drd As SqlCeDataReader = cmdgetmeetriders.ExecuteReader

            Try
                counter = 0
                While drd.Read()
                    If IsDBNull(drd.Item(0)) = False Then
                        meetrings(counter).teamname = drd.Item(0)
                        ' Team code, division and ring are trimmed; the team name is stored
                        ' exactly as read.
                        meetrings(counter).teamcode = Trim(drd.Item(1))
                        meetrings(counter).teamdivision = Trim(drd.Item(2))
                        meetrings(counter).ring = Trim(drd.Item(3))
                        counter = counter + 1
                        If counter > UBound(meetrings) Then
                            ReDim Preserve meetrings(counter + 10)
                        End If
                    End If
                End While
            Catch ex As SqlCeException
                Throw New Exception("There was an SQL error in getteamrings.  The error was " & ex.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in getteamrings.  The error was " & ex.Message)
            Finally
                If IsNothing(drd) = False Then
                    drd.Close()
                End If
            End Try
            SqlConnectionmeetriders.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Deletes every tblmeetriders row for output's rider number in output's meet; the same rider's
    ''' rows in other meets are kept. Nothing values are sent as empty strings, which match only
    ''' rows whose keys are empty.
    ''' </summary>
    Public Sub delemeetrider(ByRef output As meetrider)
        Dim deletestring As String

        deletestring = "Delete Tblmeetriders where Ridernumber = @ridernumber and meet = @meet "
        Using updateconnect As New SqlCeConnection(SqlConnectionSt)

            Dim updatecmd As New SqlCeCommand(deletestring, updateconnect)
            updatecmd.Parameters.AddWithValue("@ridernumber", If(output.ridernumber, ""))
            updatecmd.Parameters.AddWithValue("@meet", If(output.meet, ""))

            Try
                updateconnect.Open()
                updatecmd.CommandType = CommandType.Text

                updatecmd.ExecuteNonQuery()
            Catch ex As SqlCeException
                Throw New Exception("There was an SQL error in delemeetrider.  The error was " & ex.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in delemeetrider.  The error was " & ex.Message)
            End Try
            updateconnect.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Adds one tblmeetriders row from output through a positional VALUES list, so the 55 values
    ''' must follow the table's column order exactly: meet through pairingpartner, two single-space
    ''' literals, numberevents, eventtotalpoints, the 20 class and ring pairs, then notavailable.
    ''' </summary>
    Public Sub insertmeetrider(ByRef output As meetrider)

        Dim insertstring As String
        Dim replacestring As String = ""
        Dim counter As Integer

        replacestring = output.lastname
        matches = Regex.Matches(output.lastname, pattern)

        insertstring = "Insert into TblMeetRiders values( @meet, @meetdate, @ridernumber, @lastname, @grade, @eventtype, @teamcode" _
            & ", @teamname, @teamdivision, @pairingpartner,' ',' ', @numberevents, @eventtotalpoints"

        ' Builds @class1, @classring1 through @class20, @classring20 as pairs, the same names the
        ' parameter loop below adds; index 0 of the classes and classring arrays is not used.
        For counter = 1 To 20
            insertstring = insertstring & ", @class" & counter & ", @classring" & counter
        Next

        insertstring = insertstring & ", @notavailable)"

        Using updateconnect As New SqlCeConnection(SqlConnectionSt)

            Dim updatecmd As New SqlCeCommand(insertstring, updateconnect)
            updatecmd.Parameters.AddWithValue("@meet", If(output.meet, ""))
            updatecmd.Parameters.AddWithValue("@meetdate", If(output.meetdate, ""))
            updatecmd.Parameters.AddWithValue("@ridernumber", If(output.ridernumber, ""))
            updatecmd.Parameters.AddWithValue("@lastname", If(replacestring, ""))
            updatecmd.Parameters.AddWithValue("@grade", If(output.grade, ""))
            updatecmd.Parameters.AddWithValue("@eventtype", If(output.eventtype, ""))
            updatecmd.Parameters.AddWithValue("@teamcode", If(output.teamcode, ""))
            updatecmd.Parameters.AddWithValue("@teamname", If(output.teamname, ""))
            updatecmd.Parameters.AddWithValue("@teamdivision", If(output.teamdivision, ""))
            updatecmd.Parameters.AddWithValue("@pairingpartner", If(output.pairingpartner, ""))
            updatecmd.Parameters.AddWithValue("@numberevents", If(output.numberevents, ""))
            updatecmd.Parameters.AddWithValue("@eventtotalpoints", If(output.eventtotalpoints, ""))
            For counter = 1 To 20
                ' Reads classes(1) to classes(20) and classring(1) to classring(20), so both
                ' arrays need at least 21 entries; the loaders in this module allocate 21 or 26
                ' for the elements they add.
                updatecmd.Parameters.AddWithValue("@class" & counter, If(output.classes(counter), ""))
                updatecmd.Parameters.AddWithValue("@classring" & counter, If(output.classring(counter), ""))
            Next
            updatecmd.Parameters.AddWithValue("@notavailable", If(output.notavailable, ""))

            Try
                updateconnect.Open()
                updatecmd.CommandType = CommandType.Text

                updatecmd.ExecuteNonQuery()
            Catch ex As SqlCeException
                Throw New Exception("There was an SQL error in insertmeetrider.  The error was " & ex.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in insertmeetrider.  The error was " & ex.Message)
            End Try
            updateconnect.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Rewrites meet, meetdate and lastname of the row found by output's rider number within
    ''' currentmeet.MeetNumber, so putting another meet into output.meet moves that row out of the
    ''' current meet. With rider "X" only event18 and pairingpartner are cleared; any other value
    ''' clears event1 to event18 and pairingpartner. event19, event20 and every ring column are left
    ''' unchanged in both cases.
    ''' </summary>
    Public Sub updatemeetrider(ByRef output As meetrider, ByVal rider As String)

        Dim updatestring As String
        If rider = "X" Then
            updatestring = "update TblMeetRiders set meet = @meet, meetdate = @meetdate, lastname = @lastname" _
            & ",event18='', pairingpartner='' where ridernumber = @ridernumber and meet = @currentmeet"
        Else
            updatestring = "update TblMeetRiders set meet = @meet, meetdate = @meetdate, lastname = @lastname" _
            & ",event1='', event2='', event3='', event4='', event5='', event6='',event7='', event8='', event9='', event10='', event11='', event12='',event13='', event14='', event15='', event16='', event17='', event18='', pairingpartner='' where ridernumber = @ridernumber and meet = @currentmeet"

        End If

        Using updateconnect As New SqlCeConnection(SqlConnectionSt)

            Dim updatecmd As New SqlCeCommand(updatestring, updateconnect)
            updatecmd.Parameters.AddWithValue("@meet", If(output.meet, ""))
            updatecmd.Parameters.AddWithValue("@meetdate", If(output.meetdate, ""))
            updatecmd.Parameters.AddWithValue("@lastname", If(output.lastname, ""))
            updatecmd.Parameters.AddWithValue("@ridernumber", If(output.ridernumber, ""))
            ' The WHERE uses the global current meet, not output.meet, because output.meet holds
            ' the value being written.
            updatecmd.Parameters.AddWithValue("@currentmeet", If(currentmeet.MeetNumber, ""))

            Try
                updateconnect.Open()
                updatecmd.CommandType = CommandType.Text

                updatecmd.ExecuteNonQuery()
            Catch ex As SqlCeException
                Throw New Exception("There was an SQL error in insertmeetrider.  The error was " & ex.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in insertmeetrider.  The error was " & ex.Message)
            End Try
            updateconnect.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Counts the tblmeetpoints rows saved for currentmeet.MeetNumber and stores the count in
    ''' meetcount. COUNT(*) without GROUP BY returns exactly one row, so a single Read is enough,
    ''' and a meet with no saved points gives 0.
    ''' </summary>
    Public Sub retrievenumbermeetscored(ByRef meetcount As Integer)
        Dim selstring As String

        selstring = "select count(*) from tblmeetpoints where meetnumber = @meetnumber"

        Using SqlConnectionmeetriders As New SqlCeConnection(SqlConnectionSt)

            Dim cmdgetmeetriders As New SqlCeCommand(selstring, SqlConnectionmeetriders)
            cmdgetmeetriders.Parameters.AddWithValue("@meetnumber", If(currentmeet.MeetNumber, ""))

            SqlConnectionmeetriders.Open()
            Dim drd As SqlCeDataReader = cmdgetmeetriders.ExecuteReader

            Try

                drd.Read()
                If IsDBNull(drd.Item(0)) = False Then
                    If IsDBNull(drd.Item(0)) = False Then
                        meetcount = drd.Item(0)
                    End If

                End If

            Catch ex As SqlCeException
                Throw New Exception("There was an SQL error in retrievenumbermeetscored.  The error was " & ex.Message)

            Catch ex As Exception
                Throw New Exception("There was an error in retrievenumbermeetscored..  The error was " & ex.Message)
            Finally
                If IsNothing(drd) = False Then
                    drd.Close()
                End If
            End Try
            SqlConnectionmeetriders.Close()
        End Using

    End Sub


    ''' <summary>
    ''' Loads each tblmeetriders row of one meet whose eventtype equals typeofmeet and whose grade
    ''' equals typeofmeet plus one trailing space, ordered by last name, into teamriders from index
    ''' 0. The caller must already have allocated classes and classring, with room for index 20, in
    ''' the elements it passes; elements added by growth get them here. A field whose column is NULL
    ''' keeps its previous value, so reusing an array without clearing it can leave data from an
    ''' earlier call.
    ''' </summary>
    Public Sub getMeetRiders(ByVal meetnumber As String, ByRef teamriders() As meetrider, ByVal typeofmeet As String)
        Dim selstring As String
        Dim counter As Integer
        Dim classdata As Integer
        Dim rowcounter As Integer

        ' The reads below depend on these column positions: adding or moving a column shifts every
        ' later index, including the event loop bounds and column 54.
        selstring = "SELECT meet,meetdate,ridernumber,lastname,grade,eventtype,teamcode,teamname,teamdivision,pairingpartner,pairingposition,ghost,numberevents,eventtotalpoints,event1,event1ring,event2,event2ring,event3,event3ring,event4,event4ring,event5,event5ring,event6,event6ring,event7,event7ring,event8,event8ring,event9,event9ring,event10,event10ring,event11,event11ring,event12,event12ring,event13,event13ring,event14,event14ring,event15,event15ring,event16,event16ring,event17,event17ring,event18,event18ring,event19,event19ring,event20,event20ring,rideravailable  from tblmeetriders where meet = @meetnumber and eventtype = @typeofmeet and grade = @grade order by lastname"
        Using mridersqlconnect As New SqlCeConnection(SqlConnectionSt)

            Dim cmdgetmeetriders As New SqlCeCommand(selstring, mridersqlconnect)
            cmdgetmeetriders.Parameters.AddWithValue("@meetnumber", If(meetnumber, ""))
            cmdgetmeetriders.Parameters.AddWithValue("@typeofmeet", If(typeofmeet, ""))
            ' grade is compared with typeofmeet followed by one space: "Senior" is sent as "Senior
            ' ".
            cmdgetmeetriders.Parameters.AddWithValue("@grade", typeofmeet & " ")

            mridersqlconnect.Open()

            Dim drd As SqlCeDataReader = cmdgetmeetriders.ExecuteReader
            ' classdata is the reader column of event1 and rowcounter the 1-based slot it fills;
            ' both are reset after every row at the bottom of the loop.
            classdata = 14
            rowcounter = 1
            Try
                counter = 0
                While drd.Read()
                    If IsDBNull(drd.Item(0)) = False Then
                        If IsDBNull(drd.Item(0)) = False Then
                            teamriders(counter).meet = Trim(drd.Item(0))
                        End If

                        If IsDBNull(drd.Item(1)) = False Then
                            teamriders(counter).meetdate = Trim(drd.Item(1))
                        End If
                        If IsDBNull(drd.Item(2)) = False Then
                            teamriders(counter).ridernumber = Trim(drd.Item(2))
                        End If
                        If IsDBNull(drd.Item(3)) = False Then
                            teamriders(counter).lastname = Trim(drd.Item(3))
                        End If
                        If IsDBNull(drd.Item(4)) = False Then
                            teamriders(counter).grade = Trim(drd.Item(4))
                        End If
                        If IsDBNull(drd.Item(5)) = False Then
                            teamriders(counter).eventtype = Trim(drd.Item(5))
                        End If
                        If IsDBNull(drd.Item(6)) = False Then
                            teamriders(counter).teamcode = Trim(drd.Item(6))
                        End If
                        If IsDBNull(drd.Item(7)) = False Then
                            teamriders(counter).teamname = Trim(drd.Item(7))
                        End If
                        If IsDBNull(drd.Item(8)) = False Then
                            teamriders(counter).teamdivision = Trim(drd.Item(8))
                        End If
                        If IsDBNull(drd.Item(9)) = False Then
                            teamriders(counter).pairingpartner = Trim(drd.Item(9))
                        End If
                        If IsDBNull(drd.Item(10)) = False Then
                            teamriders(counter).pairingposition = Trim(drd.Item(10))
                        End If
                        If IsDBNull(drd.Item(11)) = False Then
                            teamriders(counter).ghost = Trim(drd.Item(11))
                        End If
                        If IsDBNull(drd.Item(12)) = False Then
                            teamriders(counter).numberevents = Trim(drd.Item(12))
                        End If
                        ' Runs 20 passes with classdata 14, 16 up to 52: pass 1 copies columns 14
                        ' and 15 (event1, event1ring) into classes(1) and classring(1), and pass
                        ' 20 copies columns 52 and 53 (event20, event20ring) into slot 20. Column
                        ' 13, eventtotalpoints, is selected but not copied.
                        While classdata < 53

                            If IsDBNull(drd.Item(classdata)) = False Then
                                teamriders(counter).classes(rowcounter) = Trim(drd.Item(classdata))
                            End If
                            If IsDBNull(drd.Item(classdata + 1)) = False Then
                                teamriders(counter).classring(rowcounter) = Trim(drd.Item(classdata + 1))
                            End If

                            classdata = classdata + 2
                            rowcounter = rowcounter + 1
                        End While

                        ' Column 54 is rideravailable, stored in notavailable.
                        If IsDBNull(drd.Item(54)) = False Then
                            teamriders(counter).notavailable = Trim(drd.Item(54))
                        End If

                        counter = counter + 1
                        ' Grows once counter exceeds UBound - 1, so at least one element past the
                        ' last row stays free: with UBound 9, the row at index 8 makes counter 9,
                        ' which is more than 8, and the array becomes indexes 0 to 19.
                        If counter > UBound(teamriders) - 1 Then
                            ReDim Preserve teamriders(counter + 10)
                            ' Gives each newly added element its own classes and classring of 26
                            ' entries (0 to 25), so later rows can write slots 1 to 20 in them.
                            For index = counter To UBound(teamriders)
                                ReDim teamriders(index).classes(25)
                                ReDim teamriders(index).classring(25)

                            Next

                        End If

                    End If
                    ' Reset for every row, including rows skipped for a NULL meet, so the next row
                    ' starts again at column 14 and slot 1.
                    classdata = 14
                    rowcounter = 1
                End While

            Catch ex As SqlCeException
                Throw New Exception("There was an SQL error in getmeetriders.  The error was " & ex.Message)

            Catch ex As Exception
                Throw New Exception("There was an error in getmeetriders.  The error was " & ex.Message)

            Finally
                ' Runs even when reading fails: an unfilled first element gets meet = "" instead
                ' of Nothing, which lets a caller test teamriders(0).meet = "" for a result with
                ' no rows.
                If teamriders(0).meet Is Nothing = True Then
                    teamriders(0).meet = ""
                End If


                If IsNothing(drd) = False Then


                    drd.Close()

                End If

            End Try
            mridersqlconnect.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Uses the same column mapping, growth and first-element handling as getMeetRiders, but
    ''' selects one rider's rows across all meets, ordered by meet, so each element is that rider's
    ''' entry in one meet. Elements added by growth get classes and classring of 21 entries (0 to
    ''' 20), which covers slots 1 to 20.
    ''' </summary>
    Public Sub getoneMeetRider(ByRef teamriders() As meetrider, ByVal typeofmeet As String, ByVal ridernumber As String)
        Dim selstring As String
        Dim counter As Integer
        Dim classdata As Integer
        Dim rowcounter As Integer

        ' Only the WHERE, matching the rider number instead of the meet, and the ORDER BY differ
        ' from the select in getMeetRiders; the column positions are identical.
        selstring = "SELECT meet,meetdate,ridernumber,lastname,grade,eventtype,teamcode,teamname,teamdivision,pairingpartner,pairingposition,ghost,numberevents,eventtotalpoints,event1,event1ring,event2,event2ring,event3,event3ring,event4,event4ring,event5,event5ring,event6,event6ring,event7,event7ring,event8,event8ring,event9,event9ring,event10,event10ring,event11,event11ring,event12,event12ring,event13,event13ring,event14,event14ring,event15,event15ring,event16,event16ring,event17,event17ring,event18,event18ring,event19,event19ring,event20,event20ring,rideravailable  from tblmeetriders where ridernumber = @ridernumber and eventtype = @typeofmeet and grade = @grade order by meet"
        Using mridersqlconnect As New SqlCeConnection(SqlConnectionSt)

            Dim cmdgetmeetriders As New SqlCeCommand(selstring, mridersqlconnect)
            cmdgetmeetriders.Parameters.AddWithValue("@ridernumber", If(ridernumber, ""))
            cmdgetmeetriders.Parameters.AddWithValue("@typeofmeet", If(typeofmeet, ""))
            cmdgetmeetriders.Parameters.AddWithValue("@grade", typeofmeet & " ")

            mridersqlconnect.Open()

            Dim drd As SqlCeDataReader = cmdgetmeetriders.ExecuteReader
            classdata = 14
            rowcounter = 1
            Try
                counter = 0
                While drd.Read()
                    If IsDBNull(drd.Item(0)) = False Then
                        If IsDBNull(drd.Item(0)) = False Then
                            teamriders(counter).meet = Trim(drd.Item(0))
                        End If

                        If IsDBNull(drd.Item(1)) = False Then
                            teamriders(counter).meetdate = Trim(drd.Item(1))
                        End If
                        If IsDBNull(drd.Item(2)) = False Then
                            teamriders(counter).ridernumber = Trim(drd.Item(2))
                        End If
                        If IsDBNull(drd.Item(3)) = False Then
                            teamriders(counter).lastname = Trim(drd.Item(3))
                        End If
                        If IsDBNull(drd.Item(4)) = False Then
                            teamriders(counter).grade = Trim(drd.Item(4))
                        End If
                        If IsDBNull(drd.Item(5)) = False Then
                            teamriders(counter).eventtype = Trim(drd.Item(5))
                        End If
                        If IsDBNull(drd.Item(6)) = False Then
                            teamriders(counter).teamcode = Trim(drd.Item(6))
                        End If
                        If IsDBNull(drd.Item(7)) = False Then
                            teamriders(counter).teamname = Trim(drd.Item(7))
                        End If
                        If IsDBNull(drd.Item(8)) = False Then
                            teamriders(counter).teamdivision = Trim(drd.Item(8))
                        End If
                        If IsDBNull(drd.Item(9)) = False Then
                            teamriders(counter).pairingpartner = Trim(drd.Item(9))
                        End If
                        If IsDBNull(drd.Item(10)) = False Then
                            teamriders(counter).pairingposition = Trim(drd.Item(10))
                        End If
                        If IsDBNull(drd.Item(11)) = False Then
                            teamriders(counter).ghost = Trim(drd.Item(11))
                        End If
                        If IsDBNull(drd.Item(12)) = False Then
                            teamriders(counter).numberevents = Trim(drd.Item(12))
                        End If
                        While classdata < 53

                            If IsDBNull(drd.Item(classdata)) = False Then
                                teamriders(counter).classes(rowcounter) = Trim(drd.Item(classdata))
                            End If
                            If IsDBNull(drd.Item(classdata + 1)) = False Then
                                teamriders(counter).classring(rowcounter) = Trim(drd.Item(classdata + 1))
                            End If

                            classdata = classdata + 2
                            rowcounter = rowcounter + 1
                        End While

                        If IsDBNull(drd.Item(54)) = False Then
                            teamriders(counter).notavailable = Trim(drd.Item(54))
                        End If


                        counter = counter + 1
                        If counter > UBound(teamriders) - 1 Then
                            ReDim Preserve teamriders(counter + 10)
                            For index = counter To UBound(teamriders)
                                ReDim teamriders(index).classes(20)
                                ReDim teamriders(index).classring(20)

                            Next

                        End If

                    End If
                    classdata = 14
                    rowcounter = 1
                End While

            Catch ex As SqlCeException
                Throw New Exception("There was an SQL error in getmeetriders.  The error was " & ex.Message)

            Catch ex As Exception
                Throw New Exception("There was an error in getmeetriders.  The error was " & ex.Message)

            Finally
                If teamriders(0).meet Is Nothing = True Then
                    teamriders(0).meet = ""
                End If


                If IsNothing(drd) = False Then


                    drd.Close()

                End If

            End Try
            mridersqlconnect.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Loads the header fields of every tblmeetriders row across all meets, ordered by team code
    ''' and then rider number. meettype "Junior" or "Senior" restricts eventtype to that literal;
    ''' any other value, including "", returns every row. No event or ring columns are selected, so
    ''' classes and classring are neither read nor allocated for elements added by growth.
    ''' </summary>
    Public Sub getallMeetRiders(ByRef teamriders() As meetrider, ByVal meettype As String)
        Dim selstring As String
        Dim counter As Integer


        ' The trailing space is needed because the WHERE or ORDER BY text is appended directly
        ' after it.
        selstring = "SELECT meet,meetdate,ridernumber,lastname,grade,eventtype,teamcode,teamname,teamdivision,pairingpartner,pairingposition,ghost,numberevents,eventtotalpoints,rideravailable from tblmeetriders "
        If meettype = "Junior" Then
            selstring = selstring & "where eventtype = 'Junior' order by teamcode asc, ridernumber asc "
        ElseIf meettype = "Senior" Then
            selstring = selstring & "where eventtype = 'Senior' order by teamcode asc, ridernumber asc "
        Else
            selstring = selstring & "order by teamcode asc, ridernumber asc "
        End If
        Using mridersqlconnect As New SqlCeConnection(SqlConnectionSt)

            Dim cmdgetmeetriders As New SqlCeCommand(selstring, mridersqlconnect)

            mridersqlconnect.Open()

            Dim drd As SqlCeDataReader = cmdgetmeetriders.ExecuteReader

            Try
                counter = 0
                While drd.Read()
                    If IsDBNull(drd.Item(0)) = False Then
                        If IsDBNull(drd.Item(0)) = False Then
                            teamriders(counter).meet = Trim(drd.Item(0))
                        End If

                        If IsDBNull(drd.Item(1)) = False Then
                            teamriders(counter).meetdate = Trim(drd.Item(1))
                        End If
                        If IsDBNull(drd.Item(2)) = False Then
                            teamriders(counter).ridernumber = Trim(drd.Item(2))
                        End If
                        If IsDBNull(drd.Item(3)) = False Then
                            teamriders(counter).lastname = Trim(drd.Item(3))
                        End If
                        If IsDBNull(drd.Item(4)) = False Then
                            teamriders(counter).grade = Trim(drd.Item(4))
                        End If
                        If IsDBNull(drd.Item(5)) = False Then
                            teamriders(counter).eventtype = Trim(drd.Item(5))
                        End If
                        If IsDBNull(drd.Item(6)) = False Then
                            teamriders(counter).teamcode = Trim(drd.Item(6))
                        End If
                        If IsDBNull(drd.Item(7)) = False Then
                            teamriders(counter).teamname = Trim(drd.Item(7))
                        End If
                        If IsDBNull(drd.Item(8)) = False Then
                            teamriders(counter).teamdivision = Trim(drd.Item(8))
                        End If
                        If IsDBNull(drd.Item(9)) = False Then
                            teamriders(counter).pairingpartner = Trim(drd.Item(9))
                        End If
                        If IsDBNull(drd.Item(10)) = False Then
                            teamriders(counter).pairingposition = Trim(drd.Item(10))
                        End If
                        If IsDBNull(drd.Item(11)) = False Then
                            teamriders(counter).ghost = Trim(drd.Item(11))
                        End If
                        If IsDBNull(drd.Item(12)) = False Then
                            teamriders(counter).numberevents = Trim(drd.Item(12))
                        End If
                        ' In this shorter select column 14 is rideravailable; column 13,
                        ' eventtotalpoints, is again not copied.
                        If IsDBNull(drd.Item(14)) = False Then
                            teamriders(counter).notavailable = Trim(drd.Item(14))
                        End If

                        counter = counter + 1
                        If counter > UBound(teamriders) - 1 Then
                            ReDim Preserve teamriders(counter + 10)

                        End If

                    End If

                End While

            Catch ex As SqlCeException
                Throw New Exception("There was an SQL error in getmeetriders.  The error was " & ex.Message)

            Catch ex As Exception
                Throw New Exception("There was an error in getmeetriders.  The error was " & ex.Message)

            Finally
                If teamriders(0).meet Is Nothing = True Then
                    teamriders(0).meet = ""
                End If


                If IsNothing(drd) = False Then


                    drd.Close()

                End If

            End Try
            mridersqlconnect.Close()
        End Using
    End Sub
    Public Sub getmeetdivisionsrings(ByVal meetnumber As String, ByRef meetdate As Date, ByRef meetdivisions() As String, ByRef meetrings() As String)
        Dim selstring As String

        selstring = "select distinct teamdivision,teamname from tblmeetriders where  meet = @meetnumber"

        Using SqlConnectionmeetriders As New SqlCeConnection(SqlConnectionSt)

            Dim cmdgetmeetrepeats As New SqlCeCommand(selstring, SqlConnectionmeetriders)
            cmdgetmeetrepeats.Parameters.AddWithValue("@meetnumber", If(meetnumber, ""))

            SqlConnectionmeetriders.Open()

            Dim drd As SqlCeDataReader = cmdgetmeetrepeats.ExecuteReader

            Try
                ' Always call Read before accessing data.
                While drd.Read()

                End While

            Catch ex As SqlCeException
                Throw New Exception("There was an SQL error in getmeetdivisionsrings.  The error was " & ex.Message)

            Catch ex As Exception
                Throw New Exception("There was an error in getmeetdivisionsrings.  The error was " & ex.Message)

            Finally

                If IsNothing(drd) = False Then


                    drd.Close()

                End If

            End Try
            SqlConnectionmeetriders.Close()

        End Using
    End Sub
#End Region

#Region "Meet Points"
    ''' <summary>
    ''' Loads every tblmeetpoints row of one meet into accumedscores, indexed as (classnumber,
    ''' judgenumber, division) from columns 1, 3 and 2, so each dimension must already reach the
    ''' highest value stored or the row fails with an index error that is rethrown. select * makes
    ''' the reads depend on the table's physical column order: keys in columns 0 to 3, then 46
    ''' groups of seven values from column 4, then column 326.
    ''' </summary>
    Public Sub getmeetpoints(ByRef accumedscores(,,) As scoring, ByVal meetnumber As String)
        Dim divisioncounter As Integer = 0
        Dim dataspot As Integer
        Dim selstring As String

        selstring = "select * from tblmeetpoints where  meetnumber = @meetnumber"
        Using SqlConnectionmeetpoints As New SqlCeConnection(SqlConnectionSt)
            Dim cmdgetmeetpoints As New SqlCeCommand(selstring, SqlConnectionmeetpoints)
            cmdgetmeetpoints.Parameters.AddWithValue("@meetnumber", If(meetnumber, ""))
            SqlConnectionmeetpoints.Open()
            Dim drd As SqlCeDataReader = cmdgetmeetpoints.ExecuteReader
            Try
                While drd.Read()
                    If IsDBNull(drd.Item(0)) = False Then
                        ' (0,0,0).MeetNumber is set from every row and again in the Finally, so
                        ' that element carries the meet number even when the meet has no rows or
                        ' loading fails.
                        accumedscores(0, 0, 0).MeetNumber = Trim(drd.Item(0))
                        If IsDBNull(drd.Item(0)) = False Then
                            ' Each assignment indexes the array again from the row's columns,
                            ' which are converted to Integer for indexing, so all of them address
                            ' the same element.
                            accumedscores(drd.Item(1), drd.Item(3), drd.Item(2)).MeetNumber = Trim(drd.Item(0))
                        End If
                        If IsDBNull(drd.Item(1)) = False Then
                            accumedscores(drd.Item(1), drd.Item(3), drd.Item(2)).classnumber = drd.Item(1)
                        End If
                        If IsDBNull(drd.Item(2)) = False Then
                            accumedscores(drd.Item(1), drd.Item(3), drd.Item(2)).division = drd.Item(2)
                        End If

                        If IsDBNull(drd.Item(3)) = False Then
                            accumedscores(drd.Item(1), drd.Item(3), drd.Item(2)).judgenumber = drd.Item(3)
                        End If

                        ' dataspot takes 1, 8, 15 up to 316, which is 46 passes; pass 1 reads
                        ' columns 4 to 10 and pass 46 reads 319 to 325, filling slots 0 to 45 in
                        ' the order insertmeetpoints writes @ridernumber0 through
                        ' @entrytotaltime45.
                        dataspot = 1
                        Do
                            If IsDBNull(drd.Item(dataspot + 3)) = False Then
                                accumedscores(drd.Item(1), drd.Item(3), drd.Item(2)).RiderNumber(divisioncounter) = drd.Item(dataspot + 3)
                            End If
                            If IsDBNull(drd.Item(dataspot + 4)) = False Then
                                accumedscores(drd.Item(1), drd.Item(3), drd.Item(2)).entryplace(divisioncounter) = drd.Item(dataspot + 4)
                            End If

                            If IsDBNull(drd.Item(dataspot + 5)) = False Then
                                accumedscores(drd.Item(1), drd.Item(3), drd.Item(2)).entrytied(divisioncounter) = drd.Item(dataspot + 5)
                            End If

                            If IsDBNull(drd.Item(dataspot + 6)) = False Then
                                accumedscores(drd.Item(1), drd.Item(3), drd.Item(2)).entrypoints(divisioncounter) = drd.Item(dataspot + 6)
                            End If
                            If IsDBNull(drd.Item(dataspot + 7)) = False Then
                                accumedscores(drd.Item(1), drd.Item(3), drd.Item(2)).entrytime(divisioncounter) = drd.Item(dataspot + 7)
                            End If
                            If IsDBNull(drd.Item(dataspot + 8)) = False Then
                                accumedscores(drd.Item(1), drd.Item(3), drd.Item(2)).entrypenalty(divisioncounter) = drd.Item(dataspot + 8)
                            End If
                            If IsDBNull(drd.Item(dataspot + 9)) = False Then
                                accumedscores(drd.Item(1), drd.Item(3), drd.Item(2)).entrytotaltime(divisioncounter) = drd.Item(dataspot + 9)
                            End If
                            divisioncounter = divisioncounter + 1
                            dataspot = dataspot + 7
                        Loop Until dataspot > 316
                        ' Column 326 follows the last group; insertmeetpoints writes @typeofmeet
                        ' in that position, and the value is stored here in divisionname.
                        If IsDBNull(drd.Item(326)) = False Then
                            accumedscores(drd.Item(1), drd.Item(3), drd.Item(2)).divisionname = drd.Item(326)
                        End If
                    End If
                    ' Reset per row so each row fills slots 0 to 45 of its own element; a second
                    ' row with the same class, judge and division overwrites the first.
                    divisioncounter = 0
                End While
            Catch ex As SqlCeException
                Throw New Exception("There was an SQL error in getmeetpoints.  The error was " & ex.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in getmeetpoints.  The error was " & ex.Message)
            Finally
                accumedscores(0, 0, 0).MeetNumber = meetnumber
            End Try
            SqlConnectionmeetpoints.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Counts the saved cards (rows) for one class and division of a meet, over all judges, into
    ''' judgedcount. It is set to 0 before the query, so a failed query leaves 0 behind. Class and
    ''' division are embedded as quoted literals and the meet number goes in as a parameter.
    ''' </summary>
    Public Sub getjudgedclasscount(ByVal classnumber As Integer, ByVal division As Integer, ByVal meetnumber As String, ByRef judgedcount As Integer)
        Dim selstring As String

        selstring = "select count(*) from tblmeetpoints where classnumber ='" & classnumber & "' and division ='" & division & "' and meetnumber = @meetnumber"
        Using sqlmeetpointconnection As New SqlCeConnection(SqlConnectionSt)
            judgedcount = 0
            Dim getmeetpointscmd As New SqlCeCommand(selstring, sqlmeetpointconnection)
            getmeetpointscmd.Parameters.AddWithValue("@meetnumber", If(meetnumber, ""))
            sqlmeetpointconnection.Open()
            Dim drd As SqlCeDataReader = getmeetpointscmd.ExecuteReader
            Try
                While drd.Read()
                    If IsDBNull(drd.Item(0)) = False Then
                        judgedcount = drd.Item(0)
                    End If
                End While
            Catch ex As SqlCeException
                Throw New Exception("There was an SQL error in getjudgedclasscount.  The error was " & ex.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in getjudgedclasscount.  The error was " & ex.Message)
            Finally
            End Try
            sqlmeetpointconnection.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Inserts one tblmeetpoints row for each element of accumedscores whose classnumber is neither
    ''' empty nor Nothing, one connection per row. It never deletes: clearing earlier rows for the
    ''' same keys is left to the caller, as deleteallmeetpoints or resetclasspoints do, or the same
    ''' card is saved again.
    ''' </summary>
    Public Sub insertmeetpoints(ByRef accumedscores(,,) As scoring)
        Dim divisioncounter As Integer
        Dim dataspot As Integer
        Dim counter As Integer
        Dim insertstring As String = ""

        ' counter is the class index, divisioncounter the judge index and classcounter the
        ' division index, the same (class, judge, division) order getmeetpoints uses when reading
        ' back.
        For counter = 0 To UBound(accumedscores)
            For divisioncounter = 0 To UBound(accumedscores, 2)
                For classcounter = 0 To UBound(accumedscores, 3)
                    ' The classnumber check also rules out Nothing, which is why @classnumber is
                    ' the one parameter in this method added without If(..., "").
                    If accumedscores(counter, divisioncounter, classcounter).classnumber <> "" Then
                        ' The division column gets the loop index classcounter as a literal, while
                        ' the judge column comes from the element's judgenumber field.
                        insertstring = "insert into tblmeetpoints values(@meetnumber, @classnumber" _
                            & ",'" & classcounter & "', @judgenumber"


                        ' 46 groups (0 to 45) of seven parameters give 322 values; with the four
                        ' keys and the two trailing values the row has 328, which must match the
                        ' table's column count and order.
                        For dataspot = 0 To 45
                            insertstring = insertstring _
                                                    & ", @ridernumber" & dataspot _
                                                    & ", @entryplace" & dataspot _
                                                    & ", @entrytied" & dataspot _
                                                    & ", @entrypoints" & dataspot _
                                                    & ", @entrytime" & dataspot _
                                                    & ", @entrypenalty" & dataspot _
                                                    & ", @entrytotaltime" & dataspot
                        Next


                        ' The last value is today's date as text in the current culture's short
                        ' date format, embedded as a literal.
                        insertstring = insertstring & ", @typeofmeet,'" _
                                                    & Now.ToShortDateString & "')"

                        Using insertmeetpointsconnect As New SqlCeConnection(SqlConnectionSt)

                            Dim insertmeetpointscmd As New SqlCeCommand(insertstring, insertmeetpointsconnect)
                            ' MeetNumber comes from each element, while @typeofmeet below comes
                            ' from currentmeet.
                            insertmeetpointscmd.Parameters.AddWithValue("@meetnumber", If(accumedscores(counter, divisioncounter, classcounter).MeetNumber, ""))
                            insertmeetpointscmd.Parameters.AddWithValue("@classnumber", accumedscores(counter, divisioncounter, classcounter).classnumber)
                            insertmeetpointscmd.Parameters.AddWithValue("@judgenumber", If(accumedscores(counter, divisioncounter, classcounter).judgenumber, ""))
                            For dataspot = 0 To 45
                                insertmeetpointscmd.Parameters.AddWithValue("@ridernumber" & dataspot, If(accumedscores(counter, divisioncounter, classcounter).RiderNumber(dataspot), ""))
                                insertmeetpointscmd.Parameters.AddWithValue("@entryplace" & dataspot, If(accumedscores(counter, divisioncounter, classcounter).entryplace(dataspot), ""))
                                insertmeetpointscmd.Parameters.AddWithValue("@entrytied" & dataspot, If(accumedscores(counter, divisioncounter, classcounter).entrytied(dataspot), ""))
                                insertmeetpointscmd.Parameters.AddWithValue("@entrypoints" & dataspot, If(accumedscores(counter, divisioncounter, classcounter).entrypoints(dataspot), ""))
                                insertmeetpointscmd.Parameters.AddWithValue("@entrytime" & dataspot, If(accumedscores(counter, divisioncounter, classcounter).entrytime(dataspot), ""))
                                insertmeetpointscmd.Parameters.AddWithValue("@entrypenalty" & dataspot, If(accumedscores(counter, divisioncounter, classcounter).entrypenalty(dataspot), ""))
                                insertmeetpointscmd.Parameters.AddWithValue("@entrytotaltime" & dataspot, If(accumedscores(counter, divisioncounter, classcounter).entrytotaltime(dataspot), ""))
                            Next
                            insertmeetpointscmd.Parameters.AddWithValue("@typeofmeet", If(currentmeet.TypeofMeet, ""))

                            Try
                                insertmeetpointsconnect.Open()

                                insertmeetpointscmd.CommandType = CommandType.Text
                                ' An exception on one element stops all three loops; rows inserted
                                ' before it stay, since no transaction wraps them.
                                insertmeetpointscmd.ExecuteNonQuery()


                            Catch ex As SqlCeException
                                Throw New Exception("There was an SQL error in insertmeetpoints.  The error was " & ex.Message)

                            Catch ex As Exception
                                Throw New Exception("There was an error in insertmeetpoints.  The error was " & ex.Message)

                            Finally

                            End Try

                            insertmeetpointsconnect.Close()
                        End Using
                    End If
                Next
                insertstring = ""
            Next
        Next
    End Sub

    ''' <summary>
    ''' Deletes one judge's card for one class and division of a meet, matched on all four keys.
    ''' Called before insertclasspoints with the same indexes, it turns that insert into a
    ''' replacement of the card.
    ''' </summary>
    Public Sub deleteclasspoints(ByVal classindex As Integer, ByVal judgeindex As Integer, ByVal divisionindex As Integer, ByVal meetnumber As String)
        Dim insertstring As String = ""
        insertstring = "delete tblmeetpoints where meetnumber = @meetnumber and classnumber='" & classindex & "' and division='" & divisionindex & "' and judgenumber='" & judgeindex & "'"

        Using deletemeetpointsconnect As New SqlCeConnection(SqlConnectionSt)

            Dim deletemeetpointscmd As New SqlCeCommand(insertstring, deletemeetpointsconnect)
            deletemeetpointscmd.Parameters.AddWithValue("@meetnumber", If(meetnumber, ""))

            Try
                deletemeetpointsconnect.Open()
                deletemeetpointscmd.CommandType = CommandType.Text
                deletemeetpointscmd.ExecuteNonQuery()


            Catch ex As SqlCeException
                Throw New Exception("There was an SQL error in deleteclasspoints.  The error was " & ex.Message)

            Catch ex As Exception
                Throw New Exception("There was an error in deleteclasspoints.  The error was " & ex.Message)

            Finally

            End Try

            deletemeetpointsconnect.Close()
        End Using
    End Sub

    Public Sub insertclasspoints(ByRef accumedscores(,,) As scoring, ByVal classindex As Integer, ByVal judgeindex As Integer, ByVal divisionindex As Integer, ByVal meetnumber As String)
        Dim dataspot As Integer
        Dim insertstring As String = ""

        ' An element that was never filled has an empty or Nothing MeetNumber and is skipped
        ' without touching the database.
        If accumedscores(classindex, judgeindex, divisionindex).MeetNumber <> "" Then
            ' Values are written as class, division, judge to fill columns 1, 2 and 3, while the
            ' array is indexed class, judge, division; swapping them would save the card under the
            ' wrong judge or division.
            insertstring = "insert into tblmeetpoints values(@meetnumber" _
                & ",'" & classindex _
                & "','" & divisionindex & "','" & judgeindex & "'"

            For dataspot = 0 To 45
                insertstring = insertstring & ", @ridernumber" & dataspot _
                                                                    & ", @entryplace" & dataspot _
                                                                    & ", @entrytied" & dataspot _
                                                                    & ", @entrypoints" & dataspot _
                                                                    & ", @entrytime" & dataspot _
                                                                    & ", @entrypenalty" & dataspot _
                                                                    & ", @entrytotaltime" & dataspot

            Next

            insertstring = insertstring & ", @typeofmeet,'" _
                                        & Now.ToShortDateString & "')"

            Using insertmeetpointsconnect As New SqlCeConnection(SqlConnectionSt)

                Dim insertmeetpointscmd As New SqlCeCommand(insertstring, insertmeetpointsconnect)
                insertmeetpointscmd.Parameters.AddWithValue("@meetnumber", accumedscores(classindex, judgeindex, divisionindex).MeetNumber)
                For dataspot = 0 To 45
                    insertmeetpointscmd.Parameters.AddWithValue("@ridernumber" & dataspot, If(accumedscores(classindex, judgeindex, divisionindex).RiderNumber(dataspot), ""))
                    insertmeetpointscmd.Parameters.AddWithValue("@entryplace" & dataspot, If(accumedscores(classindex, judgeindex, divisionindex).entryplace(dataspot), ""))
                    insertmeetpointscmd.Parameters.AddWithValue("@entrytied" & dataspot, If(accumedscores(classindex, judgeindex, divisionindex).entrytied(dataspot), ""))
                    insertmeetpointscmd.Parameters.AddWithValue("@entrypoints" & dataspot, If(accumedscores(classindex, judgeindex, divisionindex).entrypoints(dataspot), ""))
                    insertmeetpointscmd.Parameters.AddWithValue("@entrytime" & dataspot, If(accumedscores(classindex, judgeindex, divisionindex).entrytime(dataspot), ""))
                    insertmeetpointscmd.Parameters.AddWithValue("@entrypenalty" & dataspot, If(accumedscores(classindex, judgeindex, divisionindex).entrypenalty(dataspot), ""))
                    insertmeetpointscmd.Parameters.AddWithValue("@entrytotaltime" & dataspot, If(accumedscores(classindex, judgeindex, divisionindex).entrytotaltime(dataspot), ""))
                Next
                insertmeetpointscmd.Parameters.AddWithValue("@typeofmeet", If(currentmeet.TypeofMeet, ""))

                Try
                    insertmeetpointsconnect.Open()

                    insertmeetpointscmd.CommandType = CommandType.Text
                    insertmeetpointscmd.ExecuteNonQuery()


                Catch ex As SqlCeException
                    Throw New Exception("There was an SQL error in insertmeetpoints.  The error was " & ex.Message)

                Catch ex As Exception
                    Throw New Exception("There was an error in insertmeetpoints.  The error was " & ex.Message)

                Finally

                End Try

                insertmeetpointsconnect.Close()
            End Using
            insertstring = ""
        End If

    End Sub

    ''' <summary>
    ''' Deletes every judge's card for one class and division of a meet, unlike deleteclasspoints,
    ''' which also matches the judge.
    ''' </summary>
    Public Sub resetclasspoints(ByVal classindex As Integer, ByVal divisionindex As Integer, ByVal meetnumber As String)
        Dim insertstring As String = ""
        insertstring = "delete tblmeetpoints where meetnumber = @meetnumber and classnumber='" & classindex & "' and division='" & divisionindex & "'"

        Using deletemeetpointsconnect As New SqlCeConnection(SqlConnectionSt)

            Dim deletemeetpointscmd As New SqlCeCommand(insertstring, deletemeetpointsconnect)
            deletemeetpointscmd.Parameters.AddWithValue("@meetnumber", If(meetnumber, ""))

            Try
                deletemeetpointsconnect.Open()
                deletemeetpointscmd.CommandType = CommandType.Text
                deletemeetpointscmd.ExecuteNonQuery()


            Catch ex As SqlCeException
                Throw New Exception("There was an SQL error in resetclasspoints.  The error was " & ex.Message)

            Catch ex As Exception
                Throw New Exception("There was an error in resetclasspoints.  The error was " & ex.Message)

            Finally

            End Try

            deletemeetpointsconnect.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Removes all tblmeetpoints rows for the meet; retrievenumbermeetscored then reports 0 for it
    ''' if it is the current meet.
    ''' </summary>
    Public Sub deleteallmeetpoints(ByVal MeetNumber As String)
        Dim insertstring As String = ""
        insertstring = "delete tblmeetpoints where meetnumber = @meetnumber"

        Using deletemeetpointsconnect As New SqlCeConnection(SqlConnectionSt)

            Dim deletemeetpointscmd As New SqlCeCommand(insertstring, deletemeetpointsconnect)
            deletemeetpointscmd.Parameters.AddWithValue("@meetnumber", If(MeetNumber, ""))

            Try
                deletemeetpointsconnect.Open()
                deletemeetpointscmd.CommandType = CommandType.Text
                deletemeetpointscmd.ExecuteNonQuery()


            Catch ex As SqlCeException
                Throw New Exception("There was an SQL error in deleteallmeetpoints.  The error was " & ex.Message)

            Catch ex As Exception
                Throw New Exception("There was an error in deleteallmeetpoints.  The error was " & ex.Message)

            Finally

            End Try

            deletemeetpointsconnect.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Fills individuals from index 0 with the rider number, name, team, division, code and meet of
    ''' each tblmeetriders row in the meet. An empty division returns every division ordered by
    ''' division and then team; otherwise only that division, ordered by team name. classcounter
    ''' starts at VB's default 0, and growth leaves at least one free element as in getMeetRiders.
    ''' </summary>
    Public Sub getscoringforrpts(ByRef individuals() As individualmeet, ByVal meetnumber As String, ByVal division As String)

        Dim classcounter As Integer
        Dim selstring As String = "select ridernumber,lastname,teamname,teamdivision,teamcode,meet " & _
                                    "from  tblmeetriders where meet=@meetnumber "

        If division = "" Then
            selstring = selstring & "order by teamdivision,teamname"
        Else
            selstring = selstring & " and teamdivision = @division order by teamname"
        End If


        Using sqlrcmdsqlconnect As New SqlCeConnection(SqlConnectionSt)

            Dim getrcmdcmd As New SqlCeCommand(selstring, sqlrcmdsqlconnect)
            sqlrcmdsqlconnect.Open()
            getrcmdcmd.Parameters.AddWithValue("@meetnumber", meetnumber)
            ' @division is added only when the text contains it, which is the non-empty branch
            ' above.
            If division <> "" Then
                getrcmdcmd.Parameters.AddWithValue("@division", division)
            End If


            Dim drd As SqlCeDataReader = getrcmdcmd.ExecuteReader
            Try
                While drd.Read()
                    ' A row with a NULL rider number is skipped without using a slot.
                    If IsDBNull(drd.Item(0)) = False Then

                        If IsDBNull(drd.Item(0)) = False Then
                            individuals(classcounter).ridernumber = drd.Item(0)

                        End If
                        If IsDBNull(drd.Item(1)) = False Then
                            individuals(classcounter).lastname = drd.Item(1)

                        End If
                        If IsDBNull(drd.Item(2)) = False Then
                            individuals(classcounter).teamname = drd.Item(2)

                        End If
                        If IsDBNull(drd.Item(3)) = False Then
                            individuals(classcounter).teamdivision = drd.Item(3)

                        End If
                        If IsDBNull(drd.Item(4)) = False Then
                            individuals(classcounter).teamcode = drd.Item(4)

                        End If
                        If IsDBNull(drd.Item(5)) = False Then
                            individuals(classcounter).meet = drd.Item(5)

                        End If
                        classcounter = classcounter + 1
                        If classcounter > UBound(individuals) - 1 Then
                            ReDim Preserve individuals(classcounter + 10)
                        End If
                    End If
                End While
            Catch ex As SqlCeException
                Throw New Exception("There was an SQL error in getscoringforrpts.  The error was " & ex.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in getscoringforrpts.  The error was " & ex.Message)
            End Try
            sqlrcmdsqlconnect.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Collects every tblmeetpoints row where the rider appears in one of the first 15 rider slots,
    ''' ordered by meet and class. The first index of individualscores is the meet's number after
    ''' the dash ("Junior-3" gives 3), so that dimension must reach the highest one returned. An
    ''' empty points value reads as 0.
    ''' </summary>
    Public Sub getindividualpoints(ByRef individualscores(,,) As scoring, ByVal ridernumber As String, ByRef hasrows As Boolean)
        ' divisioncounter here is the next free slot in the element's rider arrays, found fresh
        ' for each row.
        Dim divisioncounter As Integer = 0
        Dim dataspot As Integer
        Dim selstring As String = "select meetnumber ,classnumber ,division ,ridernumber1 ,entryplace1, " & _
            "entrytied1, entrypoints1,ridernumber2 ,entryplace2 ,entrytied2, entrypoints2 , ridernumber3, " & _
            "entryplace3 ,entrytied3 ,entrypoints3 , ridernumber4 ,entryplace4 ,entrytied4 ,entrypoints4  " & _
            ",ridenumber5 ,entryplace5, entrytied5 ,entrypoints5, " & _
            " ridernumber6 ,entryplace6 ,entriytied6 ,entrypoints6, " & _
            " ridernumber7, entryplace7, entriytied7 ,entrypoints7," _
            & " ridernumber8, entryplace8 ,entriytied8, entrypoints8, " _
            & " ridernumber9, entryplace9 ,entriytied9, entrypoints9 ," _
            & " ridernumber10 ,entryplace10 ,entriytied10 ,entrypoints10 ," _
            & "ridernumber11, entryplace11, entriytied11 ,entrypoints11," _
            & "ridernumber12, entryplace12 ,entriytied12, entrypoints12," _
            & " ridernumber13, entryplace13 ,entriytied13 ,entrypoints13," _
            & "ridernumber14 ,entryplace14 ,entriytied14 ,entrypoints14," _
            & " ridernumber15, entryplace15, entriytied15, entrypoints15" _
            & " from tblmeetpoints where ridernumber1= @rnumber " _
            & "or ridernumber2=@rnumber " _
            & "or ridernumber3=@rnumber " _
            & "or ridernumber4=@rnumber " _
            & "or ridenumber5=@rnumber " _
            & "or ridernumber6=@rnumber " _
            & "or ridernumber7=@rnumber " _
            & "or ridernumber8=@rnumber " _
            & "or ridernumber9=@rnumber " _
            & "or ridernumber10=@rnumber " _
            & "or  ridernumber11=@rnumber " _
            & "or ridernumber12=@rnumber " _
            & "or ridernumber13=@rnumber " _
            & "or ridernumber14=@rnumber " _
            & "or  ridernumber15 =@rnumber" _
            & " order by meetnumber,classnumber"

        Using SqlConnectionmeetpoints As New SqlCeConnection(SqlConnectionSt)
            Dim cmdgetmeetpoints As New SqlCeCommand(selstring, SqlConnectionmeetpoints)
            ' ridernumber is sent as given, with no substitution for Nothing.
            cmdgetmeetpoints.Parameters.AddWithValue("@rnumber", ridernumber)
            SqlConnectionmeetpoints.Open()
            cmdgetmeetpoints.Prepare()
            ' hasrows is cleared before reading and set by any returned row, even one whose
            ' meetnumber is NULL and is therefore not stored.
            hasrows = False
            Dim drd As SqlCeDataReader = cmdgetmeetpoints.ExecuteReader
            Try
                While drd.Read()
                    hasrows = True
                    If IsDBNull(drd.Item(0)) = False Then
                        If IsDBNull(drd.Item(0)) = False Then
                            ' Split on "-" needs a meet number containing a dash; without one,
                            ' element (1) does not exist and the IndexOutOfRangeException is
                            ' rethrown through the generic catch. The meet, class and division
                            ' fields go to the element with division index 0, while the slot
                            ' arrays below go to the element indexed by the row's division.
                            individualscores(Split(drd.Item(0), "-")(1), drd.Item(1), 0).MeetNumber = drd.Item(0)
                        End If
                        If IsDBNull(drd.Item(1)) = False Then
                            individualscores(Split(drd.Item(0), "-")(1), drd.Item(1), 0).classnumber = drd.Item(1)
                        End If
                        If IsDBNull(drd.Item(2)) = False Then
                            individualscores(Split(drd.Item(0), "-")(1), drd.Item(1), 0).division = drd.Item(2)
                        End If
                        ' The cards of every judge for the same meet, class and division are kept
                        ' one after another: each row starts at the first empty slot, so a later
                        ' card does not write over an earlier one. The arrays must have room for
                        ' them all.
                        Do While individualscores(Split(drd.Item(0), "-")(1), drd.Item(1), drd.Item(2)).RiderNumber(divisioncounter) <> ""
                            ' A slot holding Nothing also ends this search, because VB compares
                            ' Nothing as equal to "".
                            divisioncounter = divisioncounter + 1
                        Loop
                        ' dataspot takes the values 0, 4, 8 up to 56, which is 15 passes, one for
                        ' each rider group selected. Together they read columns 3 to 62 into 15
                        ' slots.
                        dataspot = 0

                        Do

                            If IsDBNull(drd.Item(dataspot + 3)) = False Then
                                individualscores(Split(drd.Item(0), "-")(1), drd.Item(1), drd.Item(2)).RiderNumber(divisioncounter) = drd.Item(dataspot + 3)
                            End If
                            If IsDBNull(drd.Item(dataspot + 4)) = False Then
                                individualscores(Split(drd.Item(0), "-")(1), drd.Item(1), drd.Item(2)).entryplace(divisioncounter) = drd.Item(dataspot + 4)
                            End If
                            If IsDBNull(drd.Item(dataspot + 5)) = False Then
                                individualscores(Split(drd.Item(0), "-")(1), drd.Item(1), drd.Item(2)).entrytied(divisioncounter) = drd.Item(dataspot + 5)
                            End If

                            If IsDBNull(drd.Item(dataspot + 6)) = False Then
                                ' Val reads the leading number of the text, so "12.5" gives 12.5
                                ' and "7th" gives 7.
                                individualscores(Split(drd.Item(0), "-")(1), drd.Item(1), drd.Item(2)).entrypoints(divisioncounter) = Val(drd.Item(dataspot + 6))
                            End If
                            divisioncounter = divisioncounter + 1
                            dataspot = dataspot + 4
                        Loop Until dataspot > 56


                        ' Reset per row so the next row searches for its own first free slot from
                        ' 0.
                        divisioncounter = 0
                    End If
                End While
            Catch ex As SqlCeException
                Throw New Exception("There was an SQL error in getmeetpoints.  The error was " & ex.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in getmeetpoints.  The error was " & ex.Message)

            End Try
            SqlConnectionmeetpoints.Close()
        End Using
    End Sub


#End Region

End Module
