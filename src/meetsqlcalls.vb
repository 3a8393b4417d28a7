' Reads, inserts, deletes and updates rows of the meet scheduling table, and deletes rider rows
' for a meet, in a SQL Server Compact database reached through SqlConnectionSt. Each method opens
' its own connection in a Using block and runs one command. Any failure is rethrown as a plain
' Exception whose message names the method. retrievemeetscheduling fills a caller-owned array of
' schedule structures passed ByRef, enlarging it as rows arrive. updatemeetscoring works on the
' module-level currentmeet, which must be set before it is called.
Option Explicit On
Imports System.Text.RegularExpressions
Imports System.Data.SqlServerCe
Module meetsqlcalls
    Dim matches As MatchCollection
    Dim pattern As String = "'"

    ''' <summary>
    ''' Loads every scheduling row into meetschedule, starting at element 0. Elements past the last
    ''' row read keep their earlier contents.
    ''' </summary>
    Public Sub retrievemeetscheduling(ByRef meetschedule() As schedule)

        '
        ' retrieve meetscheduling from the database into meetschedule structure
        '
        Dim sql As String
        Dim lc As Integer                                                    ' last counter used
        Dim dr As SqlCeDataReader

        ' SELECT * is read by ordinal, dr(0) through dr(11), so the table's column order must
        ' match these assignments. It is the same order insertmeetschedule relies on.
        sql = "SELECT *  FROM TblMeetScheduling"
        Using cn As New SqlCeConnection(SqlConnectionSt)
            Dim cmd As New SqlCeCommand(sql, cn)
            cn.Open()
            lc = 0
            ' cn.Open and ExecuteReader run outside the Try, so their errors reach the caller
            ' without the wrapping message.
            dr = cmd.ExecuteReader
            Try

                While dr.Read()

                    ' A row whose first column is null leaves its element untouched, but lc still
                    ' advances. For example, if the third row has a null district, element 2 keeps
                    ' whatever it held before.
                    If Not IsDBNull(dr(0)) Then
                        If Not IsDBNull(dr(0)) Then meetschedule(lc).DistrictNumber = Trim(dr(0))
                        If Not IsDBNull(dr(1)) Then meetschedule(lc).DateScheduled = dr(1)
                        If Not IsDBNull(dr(2)) Then meetschedule(lc).MeetDate = dr(2)
                        If Not IsDBNull(dr(3)) Then meetschedule(lc).MeetNumber = Trim(dr(3))
                        If Not IsDBNull(dr(4)) Then meetschedule(lc).NumberofRings = dr(4)
                        If Not IsDBNull(dr(5)) Then meetschedule(lc).StandardOrModified = Trim(dr(5))
                        If Not IsDBNull(dr(6)) Then meetschedule(lc).DateChanged = dr(6)
                        If Not IsDBNull(dr(7)) Then meetschedule(lc).DividedByDivisions = Trim(dr(7))
                        If Not IsDBNull(dr(8)) Then meetschedule(lc).MaxpointsForFirst = dr(8)
                        If Not IsDBNull(dr(9)) Then meetschedule(lc).TypeofMeet = Trim(dr(9))
                        If Not IsDBNull(dr(10)) Then meetschedule(lc).Currentmeet = Trim(dr(10))
                        If Not IsDBNull(dr(11)) Then meetschedule(lc).DateScored = dr(11)
                    End If
                    lc += 1                                               ' increment loop counter
                    ' The array is enlarged only when lc passes its upper bound, and then by a
                    ' margin. With bounds 0..4, the fifth row makes lc 5, and ReDim Preserve gives
                    ' 0..15. After the loop, UBound is therefore larger than the row count, so
                    ' callers cannot use it to count rows.
                    If lc > UBound(meetschedule) Then
                        ReDim Preserve meetschedule(lc + 10)
                    End If
                End While
            Catch ex As SqlCeException
                ' SqlCeException is caught first so database errors get the SQL wording. Only the
                ' message text is carried into the new exception.
                Throw New Exception("There was an SQL error in retrievemeetscheduling.  The error was " & ex.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in retrievemeetscheduling ..  The error was " & ex.Message)
            Finally
                ' The reader is closed even when reading fails, before the connection is closed at
                ' the end of the Using block.
                If Not IsNothing(dr) Then dr.Close()
            End Try
            cn.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Deletes every scheduling row whose MeetNumber matches. Matching no rows is not an error.
    ''' </summary>
    Public Sub deletemeetscheduling(ByVal MeetNumber As String)
        Dim sql As String
        '
        ' remove a meet schedule
        '
        sql = "delete  from TblMeetScheduling where MeetNumber = @MeetNumber"
        Using cn As New SqlCeConnection(SqlConnectionSt)
            Dim cmd As New SqlCeCommand(sql, cn)
            ' The If operator replaces Nothing with an empty string, so the parameter always gets
            ' a string value.
            cmd.Parameters.AddWithValue("@MeetNumber", If(MeetNumber, ""))
            Try
                cn.Open()
                cmd.CommandType = CommandType.Text
                cmd.ExecuteNonQuery()
            Catch ex As SqlCeException
                Throw New Exception("There was an SQL error in deletemeetschedule.  The error was " & ex.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in deletemeetschedule.  The error was " & ex.Message)
            Finally
                cn.Close()
            End Try

        End Using
    End Sub
    ''' <summary>
    ''' Deletes every rider row for the meet. In this table the meet is held in the column named
    ''' Meet, not MeetNumber.
    ''' </summary>
    Public Sub deletemeetriders(ByVal meetnumber As String)
        Dim sql As String

        sql = "delete  from TblMeetRiders where Meet = @Meet"
        Using cn As New SqlCeConnection(SqlConnectionSt)
            Dim cmd As New SqlCeCommand(sql, cn)
            cmd.Parameters.AddWithValue("@Meet", If(meetnumber, ""))
            Try
                cn.Open()
                cmd.CommandType = CommandType.Text
                cmd.ExecuteNonQuery()
            Catch ex As SqlCeException
                Throw New Exception("There was an SQL error in deletemeetriders.  The error was " & ex.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in deletemeetriders.  The error was " & ex.Message)
            Finally
                cn.Close()
            End Try

        End Using
    End Sub
    ''' <summary>
    ''' Has no WHERE clause, so CurrentMeet is set to an empty string on every scheduling row. This
    ''' clears the current-meet marker everywhere.
    ''' </summary>
    Public Sub updatemeetcurrent()
        Dim sql As String

        sql = "update TblMeetScheduling set  CurrentMeet = ''"
        Using cn As New SqlCeConnection(SqlConnectionSt)
            Dim cmd As New SqlCeCommand(sql, cn)
            Try
                cn.Open()
                cmd.CommandType = CommandType.Text
                cmd.ExecuteNonQuery()
            Catch ex As SqlCeException
                Throw New Exception("There was an SQL error in updatemeetcurrent.  The error was " & ex.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in updatemeetcurrent.  The error was " & ex.Message)
            Finally
                cn.Close()
            End Try

        End Using

    End Sub
    ''' <summary>
    ''' Stamps the scoring date on the row for currentmeet.MeetNumber. If currentmeet has no meet
    ''' number, the empty string is used and will match only rows whose number is empty.
    ''' </summary>
    Public Sub updatemeetscoring()
        Dim sql As String

        sql = "update TblMeetScheduling set  datescored = @DateScored" & _
              " where meetnumber = @MeetNumber"
        Using cn As New SqlCeConnection(SqlConnectionSt)
            Dim cmd As New SqlCeCommand(sql, cn)
            ' The date is stored as text from ToShortDateString, so its format follows the current
            ' culture.
            cmd.Parameters.AddWithValue("@DateScored", Now.ToShortDateString)
            cmd.Parameters.AddWithValue("@MeetNumber", If(currentmeet.MeetNumber, ""))
            Try
                cn.Open()
                cmd.CommandType = CommandType.Text
                cmd.ExecuteNonQuery()
            Catch ex As SqlCeException
                Throw New Exception("There was an SQL error in updatemeetscoring.  The error was " & ex.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in updatemeetscoring.  The error was " & ex.Message)
            Finally
                cn.Close()
            End Try

        End Using

    End Sub
    ''' <summary>
    ''' Adds one scheduling row built from a single structure. Nothing here checks for an existing
    ''' row with the same MeetNumber.
    ''' </summary>
    Public Sub insertmeetschedule(ByVal meetschedule As schedule)
        Dim sql As String

        ' The Values list has no column names, so the parameters must appear in the table's column
        ' order. This is the same order that retrievemeetscheduling reads by ordinal.
        sql = "insert into TblMeetScheduling Values(@DistrictNumber,@DateScheduled,@MeetDate,@MeetNumber," & _
                   "@NumberofRings,@StandardOrModified,@DateChanged,@DividedByDivisions," & _
                   "@MaxpointsForFirst,@TypeofMeet,@Currentmeet,@DateScored)"
        Using cn As New SqlCeConnection(SqlConnectionSt)
            Dim cmd As New SqlCeCommand(sql, cn)
            cmd.Parameters.AddWithValue("@DistrictNumber", If(meetschedule.DistrictNumber, ""))
            cmd.Parameters.AddWithValue("@DateScheduled", If(meetschedule.DateScheduled, ""))
            cmd.Parameters.AddWithValue("@MeetDate", If(meetschedule.MeetDate, ""))
            cmd.Parameters.AddWithValue("@MeetNumber", If(meetschedule.MeetNumber, ""))
            ' Numeric fields are passed as strings from CStr, while string fields fall back to an
            ' empty string when Nothing.
            cmd.Parameters.AddWithValue("@NumberofRings", CStr(meetschedule.NumberofRings))
            cmd.Parameters.AddWithValue("@StandardOrModified", If(meetschedule.StandardOrModified, ""))
            cmd.Parameters.AddWithValue("@DateChanged", If(meetschedule.DateChanged, ""))
            cmd.Parameters.AddWithValue("@DividedByDivisions", If(meetschedule.DividedByDivisions, ""))
            cmd.Parameters.AddWithValue("@MaxpointsForFirst", CStr(meetschedule.MaxpointsForFirst))
            cmd.Parameters.AddWithValue("@TypeofMeet", If(meetschedule.TypeofMeet, ""))
            cmd.Parameters.AddWithValue("@Currentmeet", If(meetschedule.Currentmeet, ""))
            cmd.Parameters.AddWithValue("@DateScored", If(meetschedule.DateScored, ""))
            Try
                cn.Open()
                cmd.CommandType = CommandType.Text
                cmd.ExecuteNonQuery()
            Catch ex As SqlCeException
                Throw New Exception("There was an SQL error in insertmeetschedule.  The error was " & ex.Message)
            Catch ex As Exception
                Throw New Exception("There was an error in insertmeetschedule.  The error was " & ex.Message)
            Finally
                cn.Close()
            End Try

        End Using
    End Sub
End Module
