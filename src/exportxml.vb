''' <summary>
''' Writes team, coach and rider arrays to an XML file and reads such a file back into the same
''' arrays. writeexportxml counts the filled records for a header, then writes each named team
''' followed by the coaches and riders whose team code matches it. importxml walks the file node by
''' node and files each text value by the name of the element it sits in. It sizes the arrays from
''' the header counts, capped through capcount, and moves to the next team, coach or rider slot on
''' the end tags TeamExtract, CoachEmail and RiderEmail. The importer therefore needs the counts
''' before any record, and each team's coaches and riders after that team's TeamExtract block;
''' importxmldirectory only supplies the file path.
''' </summary>
Module exportxml
    ''' <summary>
    ''' Coaches and riders are written under every named team whose code equals theirs. A record
    ''' whose code matches no named team is counted in the header but written nowhere.
    ''' </summary>
    Sub writeexportxml(ByVal mdbteam() As Districtglobals.team, ByVal mdbcoach() As Districtglobals.coach, ByVal mdbrider() As Districtglobals.rider, ByRef outputfile As String)
        Dim ct As Integer
        Dim c2 As Integer
        Dim numteamstoexport As Integer = 0
        ' An empty team name marks an unused slot. Such teams are neither counted nor written.
        For ct = 0 To UBound(mdbteam)
            If mdbteam(ct).teamname <> "" Then numteamstoexport = numteamstoexport + 1 'Determine the proper size for array
        Next ct

        Dim numcoachestoexport As Integer = 0
        For ct = 0 To UBound(mdbcoach)
            If mdbcoach(ct).LastName <> "" Then numcoachestoexport = numcoachestoexport + 1 'Determine the proper size for array
        Next ct

        Dim numridertoexport As Integer = 0
        For ct = 0 To UBound(mdbrider)
            If mdbrider(ct).LastName <> "" Then numridertoexport = numridertoexport + 1 'Determine the proper size for array
        Next ct

        ' When no team has a name, the method returns without creating or truncating the output
        ' file.
        If numteamstoexport > 0 Then
            ' False overwrites an existing file. The default encoding, UTF-8, matches the
            ' declaration written next. Each value is escaped, so "&" or "<" in it is read back as
            ' written.
            Dim writefile As New System.IO.StreamWriter(outputfile, False)

            writefile.WriteLine("<?xml version=""1.0"" encoding=""utf-8"" ?>")
            writefile.WriteLine("<ExtractTeam>")
            writefile.WriteLine("<!-- ExtractTeam DataSource -->")
            ' The output path itself is stored here; importxml has no case for this element and
            ' ignores it.
            writefile.WriteLine("<DataSourceString>" & Security.SecurityElement.Escape(outputfile) & "</DataSourceString>")
            writefile.WriteLine("<!-- Number of teams in DataSource -->")
            ' importxml reads these counts to size its arrays, so they must come before any
            ' record. It treats them only as starting sizes and grows the arrays past them when
            ' more records arrive.
            writefile.WriteLine("<NumberofTeam>" & numteamstoexport & "</NumberofTeam>")
            writefile.WriteLine("<!-- Number of coaches in DataSource -->")
            writefile.WriteLine("<NumberofCoach>" & numcoachestoexport & "</NumberofCoach>")
            writefile.WriteLine("<!-- Number of riders in DataSource -->")
            writefile.WriteLine("<NumberofRider>" & numridertoexport & "</NumberofRider>")
            writefile.WriteLine("<!-- End ExtractTeam DataSource -->")
            writefile.WriteLine("<!-- Start of ExtractTeam  -->")

            ' For each team the order is team block, coach block, then riders. The importer ties
            ' every coach and rider to the last TeamExtract it closed, so changing this order
            ' would attach records to the wrong team.
            For ct = 0 To UBound(mdbteam)
                If mdbteam(ct).teamname <> "" Then
                    writefile.WriteLine("<TeamExtract>")
                    writefile.WriteLine("<TeamName>" & Security.SecurityElement.Escape(mdbteam(ct).teamname) & "</TeamName>")
                    writefile.WriteLine("<TeamCode>" & Security.SecurityElement.Escape(mdbteam(ct).teamcode) & "</TeamCode>")
                    writefile.WriteLine("<TeamDivision>" & Security.SecurityElement.Escape(mdbteam(ct).teamdivision) & "</TeamDivision>")
                    writefile.WriteLine("<TeamDistrict>" & Security.SecurityElement.Escape(mdbteam(ct).teamdistrict) & "</TeamDistrict>")
                    writefile.WriteLine("</TeamExtract>")

                    writefile.WriteLine("<CoachExtract>")
                    'write the coach information for this team
                    For c2 = 0 To UBound(mdbcoach)
                        ' A team code is matched exactly, so a coach with an empty code goes under
                        ' any named team whose code is also empty.
                        If mdbcoach(c2).TeamCode = mdbteam(ct).teamcode Then
                            writefile.WriteLine("<CoachFirstName>" & Security.SecurityElement.Escape(mdbcoach(c2).FirstName) & "</CoachFirstName>")
                            writefile.WriteLine("<CoachLastName>" & Security.SecurityElement.Escape(mdbcoach(c2).LastName) & "</CoachLastName>")
                            writefile.WriteLine("<CoachPosition>" & Security.SecurityElement.Escape(mdbcoach(c2).Position) & "</CoachPosition>")
                            ' Optional fields are left out when empty. The dotted tag name must
                            ' match the one importxml looks for, so renaming it means changing
                            ' both places.
                            If mdbcoach(c2).Address <> "" Then writefile.WriteLine("<Coach.Address>" & Security.SecurityElement.Escape(mdbcoach(c2).Address) & "</Coach.Address>")
                            If mdbcoach(c2).City <> "" Then writefile.WriteLine("<CoachCity>" & Security.SecurityElement.Escape(mdbcoach(c2).City) & "</CoachCity>")
                            If mdbcoach(c2).State <> "" Then writefile.WriteLine("<CoachState>" & Security.SecurityElement.Escape(mdbcoach(c2).State) & "</CoachState>")
                            If mdbcoach(c2).Zip <> "" Then writefile.WriteLine("<CoachZip>" & Security.SecurityElement.Escape(mdbcoach(c2).Zip) & "</CoachZip>")
                            If mdbcoach(c2).PrimaryPhone <> "" Then writefile.WriteLine("<CoachPrimaryPhone>" & Security.SecurityElement.Escape(mdbcoach(c2).PrimaryPhone) & "</CoachPrimaryPhone>")
                            If mdbcoach(c2).SecondaryPhone <> "" Then writefile.WriteLine("<CoachSecondaryPhone>" & Security.SecurityElement.Escape(mdbcoach(c2).SecondaryPhone) & "</CoachSecondaryPhone>")
                            ' CoachEmail is written even when empty because its end tag is what
                            ' moves the importer to the next coach slot. Without it, consecutive
                            ' coaches would overwrite one another.
                            writefile.WriteLine("<CoachEmail>" & Security.SecurityElement.Escape(mdbcoach(c2).Email) & "</CoachEmail>")
                        End If
                    Next c2
                    writefile.WriteLine("</CoachExtract>")

                    'Write the rider information for this team
                    For c2 = 0 To UBound(mdbrider)
                        If mdbrider(c2).TeamCode = mdbteam(ct).teamcode Then
                            writefile.WriteLine("<RiderFirstName>" & Security.SecurityElement.Escape(mdbrider(c2).FirstName) & "</RiderFirstName>")
                            writefile.WriteLine("<RiderLastName>" & Security.SecurityElement.Escape(mdbrider(c2).LastName) & "</RiderLastName>")
                            writefile.WriteLine("<RiderNumber>" & Security.SecurityElement.Escape(mdbrider(c2).RiderNumber) & "</RiderNumber>")
                            If mdbrider(c2).Address <> "" Then writefile.WriteLine("<RiderAddress>" & Security.SecurityElement.Escape(mdbrider(c2).Address) & "</RiderAddress>")
                            If mdbrider(c2).City <> "" Then writefile.WriteLine("<RiderCity>" & Security.SecurityElement.Escape(mdbrider(c2).City) & "</RiderCity>")
                            If mdbrider(c2).State <> "" Then writefile.WriteLine("<RiderState>" & Security.SecurityElement.Escape(mdbrider(c2).State) & "</RiderState>")
                            If mdbrider(c2).Zip <> "" Then writefile.WriteLine("<RiderZip>" & Security.SecurityElement.Escape(mdbrider(c2).Zip) & "</RiderZip>")
                            If mdbrider(c2).PrimaryPhone <> "" Then writefile.WriteLine("<RiderPrimaryPhone>" & Security.SecurityElement.Escape(mdbrider(c2).PrimaryPhone) & "</RiderPrimaryPhone>")
                            If mdbrider(c2).SecondaryPhone <> "" Then writefile.WriteLine("<RiderSecondaryPhone>" & Security.SecurityElement.Escape(mdbrider(c2).SecondaryPhone) & "</RiderSecondaryPhone>")
                            If mdbrider(c2).Grade <> "" Then writefile.WriteLine("<RiderGrade>" & Security.SecurityElement.Escape(mdbrider(c2).Grade) & "</RiderGrade>")
                            ' RiderEmail is always written for the same reason: its end tag
                            ' advances the rider slot and the owning team's rider count on import.
                            writefile.WriteLine("<RiderEmail>" & Security.SecurityElement.Escape(mdbrider(c2).email) & "</RiderEmail>")
                        End If
                    Next c2
                End If
            Next ct

            writefile.WriteLine("<!-- End of ExtractTeam  -->")
            writefile.WriteLine("</ExtractTeam>")
            ' Close flushes the buffered text and releases the file. Any exception thrown while
            ' writing skips this line.
            writefile.Close()
        End If

    End Sub

    ''' <summary>
    ''' Shows an open-file dialog filtered to .xml files and stores the chosen path. On cancel,
    ''' importfilename keeps the value it was passed.
    ''' </summary>
    Sub importxmldirectory(ByRef importfilename As String)

        Dim folderBrowserDialog1 As New FolderBrowserDialog
        Dim fileBrowserDialog2 As New OpenFileDialog
        fileBrowserDialog2.Filter = "xml files (*.xml)|*.xml"
        folderBrowserDialog1.Description = "Select the directory that you want to use ."
        'Don't allow the user to select new folder button 
        folderBrowserDialog1.ShowNewFolderButton = False

        folderBrowserDialog1.SelectedPath = System.IO.Directory.GetCurrentDirectory()
        Dim dlgResult As DialogResult = fileBrowserDialog2.ShowDialog()
        If dlgResult = System.Windows.Forms.DialogResult.OK Then
            importfilename = fileBrowserDialog2.FileName
        End If

    End Sub

    ''' <summary>
    ''' When the count elements are present, the arrays passed in are replaced, so their earlier
    ''' contents are lost. Without a count element, the existing array is filled from index 0. The
    ''' three count text boxes on the ImportingTeams form are also set from the file.
    ''' </summary>
    Sub importxml(ByVal importfilename As String, ByRef mdbteam() As Districtglobals.team, ByRef mdbcoach() As Districtglobals.coach, ByRef mdbrider() As Districtglobals.rider)

        Dim cn As String = ""

        Dim xr As New System.Xml.XmlTextReader(importfilename)
        ' With no resolver, the reader does not fetch external DTDs or entities named in the file.
        xr.XmlResolver = Nothing
        Dim numberteams As Integer, numbercoaches As Integer, numberofriders As Integer
        ' Any error, such as a non-numeric count or a rider before the first team, ends the import
        ' with a message and keeps whatever was read up to that point.
        Try
            ' The file length in bytes becomes the upper bound that capcount applies to each
            ' declared count.
            Dim importlength As Long = New System.IO.FileInfo(importfilename).Length

            ' read until the end of document
            Do While (xr.Read())

                Select Case xr.NodeType

                    ' the node is an element.
                    Case Xml.XmlNodeType.Element


                        ' cn keeps the name of the most recent start element and is not cleared at
                        ' its end tag. Whitespace between elements arrives as a different node
                        ' type, so only real text is routed by cn.
                        cn = xr.Name


                        ' Attributes are stepped over and their values are never used.
                        If (xr.HasAttributes) Then

                            While xr.MoveToNextAttribute()

                            End While

                        End If

                    Case Xml.XmlNodeType.Text

                        If cn = "NumberofTeam" Then
                            My.Forms.ImportingTeams.NumberTeamstxtbx.Text = xr.Value
                            ' For example, the text "3" in a 2000-byte file gives capcount(3,
                            ' 2000) = 3, so mdbteam becomes slots 0 to 3. CInt(Int("2.7"))
                            ' truncates to 2. Non-numeric text throws and ends the import.
                            ReDim mdbteam(capcount(CInt(Int(xr.Value)), importlength))
                            numberteams = 0
                        End If

                        If cn = "NumberofCoach" Then
                            My.Forms.ImportingTeams.NumberCoachestxtbx.Text = xr.Value
                            ReDim mdbcoach(capcount(CInt(Int(xr.Value)), importlength))
                            numbercoaches = 0
                        End If

                        If cn = "NumberofRider" Then
                            My.Forms.ImportingTeams.NumberRiderstxtbx.Text = xr.Value
                            ReDim mdbrider(capcount(CInt(Int(xr.Value)), importlength))
                            numberofriders = 0
                        End If

                        ' This check runs on every text node, before any field is stored. With
                        ' mdbcoach sized 0 to 3 and numbercoaches at 4, the array is preserved and
                        ' grown to 0 to 14, so a header count that is too small causes no index
                        ' error.
                        If mdbcoach IsNot Nothing AndAlso numbercoaches > UBound(mdbcoach) Then
                            ReDim Preserve mdbcoach(numbercoaches + 10)
                        End If
                        If mdbrider IsNot Nothing AndAlso numberofriders > UBound(mdbrider) Then
                            ReDim Preserve mdbrider(numberofriders + 10)
                        End If

                        ' Team fields go into slot numberteams, which only advances when a
                        ' TeamExtract end tag is read.
                        If cn = "TeamName" Then mdbteam(numberteams).teamname = xr.Value
                        If cn = "TeamCode" Then
                            mdbteam(numberteams).teamcode = xr.Value
                            ' originalteamcode keeps the code as read. Coaches and riders copy
                            ' this field, and the available-rider count restarts at zero so
                            ' RiderEmail end tags can build it up.
                            mdbteam(numberteams).originalteamcode = xr.Value
                            mdbteam(numberteams).numberridersavailable = 0
                        End If
                        If cn = "TeamDivision" Then mdbteam(numberteams).teamdivision = xr.Value
                        If cn = "TeamDistrict" Then mdbteam(numberteams).teamdistrict = xr.Value

                        If cn = "CoachFirstName" Then mdbcoach(numbercoaches).FirstName = xr.Value
                        If cn = "CoachLastName" Then mdbcoach(numbercoaches).LastName = xr.Value
                        If cn = "CoachPosition" Then mdbcoach(numbercoaches).Position = xr.Value
                        If cn = "Coach.Address" Then mdbcoach(numbercoaches).Address = xr.Value
                        If cn = "CoachCity" Then mdbcoach(numbercoaches).City = xr.Value
                        If cn = "CoachState" Then mdbcoach(numbercoaches).State = xr.Value
                        If cn = "CoachZip" Then mdbcoach(numbercoaches).Zip = xr.Value
                        If cn = "CoachPrimaryPhone" Then mdbcoach(numbercoaches).PrimaryPhone = xr.Value
                        If cn = "CoachSecondaryPhone" Then mdbcoach(numbercoaches).SecondaryPhone = xr.Value
                        If cn = "CoachEmail" Then mdbcoach(numbercoaches).Email = xr.Value
                        ' Before the first TeamExtract closes, numberteams is 0, so coach fields
                        ' are stored with no team attached. And evaluates both sides here, but
                        ' neither side has side effects.
                        If numberteams > 0 And InStr(cn, "Coach") = 1 Then
                            ' Each coach takes the team of the most recently closed TeamExtract,
                            ' so a team's coaches and riders must come after its TeamExtract and
                            ' before the next one. This runs on every coach text node, so the last
                            ' value before the CoachEmail end tag is the one kept; other text leaves
                            ' the next, unfilled coach slot alone.
                            mdbcoach(numbercoaches).TeamCode = mdbteam(numberteams - 1).originalteamcode
                            mdbcoach(numbercoaches).District = mdbteam(numberteams - 1).teamdistrict
                            mdbcoach(numbercoaches).team = mdbteam(numberteams - 1).teamname
                        End If

                        If cn = "RiderFirstName" Then mdbrider(numberofriders).FirstName = xr.Value
                        If cn = "RiderLastName" Then mdbrider(numberofriders).LastName = xr.Value
                        If cn = "RiderNumber" Then mdbrider(numberofriders).RiderNumber = xr.Value
                        If cn = "RiderAddress" Then mdbrider(numberofriders).Address = xr.Value
                        If cn = "RiderCity" Then mdbrider(numberofriders).City = xr.Value
                        If cn = "RiderState" Then mdbrider(numberofriders).State = xr.Value
                        If cn = "RiderZip" Then mdbrider(numberofriders).Zip = xr.Value
                        If cn = "RiderPrimaryPhone" Then mdbrider(numberofriders).PrimaryPhone = xr.Value
                        If cn = "RiderSecondaryPhone" Then mdbrider(numberofriders).SecondaryPhone = xr.Value
                        If cn = "RiderGrade" Then mdbrider(numberofriders).Grade = xr.Value
                        If cn = "RiderEmail" Then mdbrider(numberofriders).email = xr.Value
                        ' Riders are tied to the last closed team in the same way as coaches. Any
                        ' element name beginning with Rider, including RiderNumber, triggers the
                        ' copy.
                        If numberteams > 0 And InStr(cn, "Rider") = 1 Then
                            mdbrider(numberofriders).TeamCode = mdbteam(numberteams - 1).originalteamcode
                            mdbrider(numberofriders).district = mdbteam(numberteams - 1).teamdistrict
                            mdbrider(numberofriders).team = mdbteam(numberteams - 1).teamname
                        End If

                    Case Xml.XmlNodeType.EndElement
                        ' A finished team block advances the slot that the next team's fields and
                        ' the team lookups use.
                        If xr.Name = "TeamExtract" Then
                            numberteams = numberteams + 1

                            ' With UBound 3, numberteams reaching 3 passes 3 > 2, and mdbteam
                            ' grows to 0 to 13. This keeps at least one slot beyond the next
                            ' team's index.
                            If numberteams > UBound(mdbteam) - 1 Then
                                ReDim Preserve mdbteam(numberteams + 10)
                            End If
                        End If

                        ' Only the CoachEmail end tag ends a coach record, so a coach written
                        ' without that element would merge into the next one.
                        If xr.Name = "CoachEmail" Then
                            numbercoaches = numbercoaches + 1
                        End If

                        If xr.Name = "RiderEmail" Then
                            ' The rider is credited to the team that closed most recently, which
                            ' is the same team whose code it received above.
                            mdbteam(numberteams - 1).numberridersavailable = mdbteam(numberteams - 1).numberridersavailable + 1
                            numberofriders = numberofriders + 1
                        End If
                End Select

            Loop
            ' On a successful pass the reader is closed here, which releases the file.
            xr.Close()
        Catch ex As Exception
            ' On an error the reader is also closed before the message is shown, so the file is
            ' not left open.
            xr.Close()
            MsgBox("The import file could not be read: " & ex.Message, MsgBoxStyle.Critical, "Import Teams")
        End Try

    End Sub

    ''' <summary>
    ''' Returns declared unless it exceeds limit. For example, capcount(500, 120) returns 120.
    ''' CInt(limit) cannot overflow, because it runs only when limit is below declared, which is an
    ''' Integer.
    ''' </summary>
    Private Function capcount(ByVal declared As Integer, ByVal limit As Long) As Integer
        'A file cannot hold more entries than it has characters
        If declared > limit Then Return CInt(limit)
        Return declared
    End Function

End Module
