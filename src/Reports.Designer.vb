<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Reports
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CreateClassbtn = New System.Windows.Forms.Button()
        Me.DoneBtn = New System.Windows.Forms.Button()
        Me.DisplayFormbtn = New System.Windows.Forms.Button()
        Me.Randomizebtn = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Cancelbtn = New System.Windows.Forms.Button()
        Me.CreateSlotbtn = New System.Windows.Forms.Button()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.CreateEvalbtn = New System.Windows.Forms.Button()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CreateAllIdivResultBtn = New System.Windows.Forms.Button()
        Me.CreateAllEvenTeamStadbtn = New System.Windows.Forms.Button()
        Me.CreateJrOverallStandingsBtn = New System.Windows.Forms.Button()
        Me.CreateJrEndofSeasonResults = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.CreateTeamsPresentbtn = New System.Windows.Forms.Button()
        Me.CreateTeamLstbtn = New System.Windows.Forms.Button()
        Me.CreateTopTeambtn = New System.Windows.Forms.Button()
        Me.RiderTeamsAvailbtn = New System.Windows.Forms.Button()
        Me.RiderNumbersAvailbtn = New System.Windows.Forms.Button()
        Me.CreateAllCoachesAvailbtn = New System.Windows.Forms.Button()
        Me.CreateAllTeamsAvailbtn = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.CreateJudgePlaceRpts = New System.Windows.Forms.Button()
        Me.CreateJudgebtn = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.CreateSrEndofSeasonResults = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'CreateClassbtn
        '
        Me.CreateClassbtn.Location = New System.Drawing.Point(109, 3)
        Me.CreateClassbtn.Name = "CreateClassbtn"
        Me.CreateClassbtn.Size = New System.Drawing.Size(93, 62)
        Me.CreateClassbtn.TabIndex = 6
        Me.CreateClassbtn.Text = "Create All Class Sheets for Event"
        Me.CreateClassbtn.UseVisualStyleBackColor = True
        '
        'DoneBtn
        '
        Me.DoneBtn.Location = New System.Drawing.Point(307, 630)
        Me.DoneBtn.Name = "DoneBtn"
        Me.DoneBtn.Size = New System.Drawing.Size(75, 23)
        Me.DoneBtn.TabIndex = 9
        Me.DoneBtn.Text = "Done"
        Me.DoneBtn.UseVisualStyleBackColor = True
        '
        'DisplayFormbtn
        '
        Me.DisplayFormbtn.Location = New System.Drawing.Point(344, 452)
        Me.DisplayFormbtn.Name = "DisplayFormbtn"
        Me.DisplayFormbtn.Size = New System.Drawing.Size(129, 57)
        Me.DisplayFormbtn.TabIndex = 19
        Me.DisplayFormbtn.Text = "Display Forms ready for Viewing"
        Me.DisplayFormbtn.UseVisualStyleBackColor = True
        '
        'Randomizebtn
        '
        Me.Randomizebtn.Location = New System.Drawing.Point(344, 515)
        Me.Randomizebtn.Name = "Randomizebtn"
        Me.Randomizebtn.Size = New System.Drawing.Size(129, 40)
        Me.Randomizebtn.TabIndex = 20
        Me.Randomizebtn.Text = "Classes in Random Order"
        Me.Randomizebtn.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(1, 9)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(520, 20)
        Me.TextBox1.TabIndex = 20
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Cancelbtn
        '
        Me.Cancelbtn.Location = New System.Drawing.Point(398, 630)
        Me.Cancelbtn.Name = "Cancelbtn"
        Me.Cancelbtn.Size = New System.Drawing.Size(75, 23)
        Me.Cancelbtn.TabIndex = 21
        Me.Cancelbtn.Text = "Cancel"
        Me.Cancelbtn.UseVisualStyleBackColor = True
        '
        'CreateSlotbtn
        '
        Me.CreateSlotbtn.Location = New System.Drawing.Point(3, 3)
        Me.CreateSlotbtn.Name = "CreateSlotbtn"
        Me.CreateSlotbtn.Size = New System.Drawing.Size(93, 57)
        Me.CreateSlotbtn.TabIndex = 22
        Me.CreateSlotbtn.Text = "Create All Slot Forms"
        Me.CreateSlotbtn.UseVisualStyleBackColor = True
        '
        'TextBox2
        '
        Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(1, 72)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(504, 20)
        Me.TextBox2.TabIndex = 25
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CreateEvalbtn
        '
        Me.CreateEvalbtn.Location = New System.Drawing.Point(7, 2)
        Me.CreateEvalbtn.Name = "CreateEvalbtn"
        Me.CreateEvalbtn.Size = New System.Drawing.Size(96, 57)
        Me.CreateEvalbtn.TabIndex = 34
        Me.CreateEvalbtn.Text = "Create  Event  Rider Evaluation"
        Me.CreateEvalbtn.UseVisualStyleBackColor = True
        '
        'TextBox3
        '
        Me.TextBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.Location = New System.Drawing.Point(1, 46)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(520, 20)
        Me.TextBox3.TabIndex = 35
        Me.TextBox3.Text = "Create Forms used in Indivdual Meets"
        Me.TextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(176, 581)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(141, 20)
        Me.TextBox5.TabIndex = 38
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(69, 581)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 13)
        Me.Label1.TabIndex = 39
        Me.Label1.Text = "Forms created :"
        '
        'CreateAllIdivResultBtn
        '
        Me.CreateAllIdivResultBtn.Location = New System.Drawing.Point(7, 79)
        Me.CreateAllIdivResultBtn.Name = "CreateAllIdivResultBtn"
        Me.CreateAllIdivResultBtn.Size = New System.Drawing.Size(96, 60)
        Me.CreateAllIdivResultBtn.TabIndex = 52
        Me.CreateAllIdivResultBtn.Text = "Create All  Individual Results"
        Me.CreateAllIdivResultBtn.UseVisualStyleBackColor = True
        '
        'CreateAllEvenTeamStadbtn
        '
        Me.CreateAllEvenTeamStadbtn.Location = New System.Drawing.Point(100, 171)
        Me.CreateAllEvenTeamStadbtn.Name = "CreateAllEvenTeamStadbtn"
        Me.CreateAllEvenTeamStadbtn.Size = New System.Drawing.Size(95, 57)
        Me.CreateAllEvenTeamStadbtn.TabIndex = 53
        Me.CreateAllEvenTeamStadbtn.Text = "Create  All Event Team Standings Report"
        Me.CreateAllEvenTeamStadbtn.UseVisualStyleBackColor = True
        '
        'CreateJrOverallStandingsBtn
        '
        Me.CreateJrOverallStandingsBtn.Location = New System.Drawing.Point(7, 171)
        Me.CreateJrOverallStandingsBtn.Name = "CreateJrOverallStandingsBtn"
        Me.CreateJrOverallStandingsBtn.Size = New System.Drawing.Size(92, 57)
        Me.CreateJrOverallStandingsBtn.TabIndex = 44
        Me.CreateJrOverallStandingsBtn.Text = "Create Overall Team Standings"
        Me.CreateJrOverallStandingsBtn.UseVisualStyleBackColor = True
        '
        'CreateJrEndofSeasonResults
        '
        Me.CreateJrEndofSeasonResults.Location = New System.Drawing.Point(3, 3)
        Me.CreateJrEndofSeasonResults.Name = "CreateJrEndofSeasonResults"
        Me.CreateJrEndofSeasonResults.Size = New System.Drawing.Size(101, 57)
        Me.CreateJrEndofSeasonResults.TabIndex = 54
        Me.CreateJrEndofSeasonResults.Text = "Create Junior End of Season Results"
        Me.CreateJrEndofSeasonResults.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.CreateTeamsPresentbtn)
        Me.Panel1.Controls.Add(Me.CreateTeamLstbtn)
        Me.Panel1.Controls.Add(Me.CreateTopTeambtn)
        Me.Panel1.Controls.Add(Me.RiderTeamsAvailbtn)
        Me.Panel1.Controls.Add(Me.RiderNumbersAvailbtn)
        Me.Panel1.Controls.Add(Me.CreateAllEvenTeamStadbtn)
        Me.Panel1.Controls.Add(Me.CreateAllCoachesAvailbtn)
        Me.Panel1.Controls.Add(Me.CreateJrOverallStandingsBtn)
        Me.Panel1.Controls.Add(Me.CreateAllTeamsAvailbtn)
        Me.Panel1.Controls.Add(Me.CreateEvalbtn)
        Me.Panel1.Location = New System.Drawing.Point(303, 161)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(210, 285)
        Me.Panel1.TabIndex = 56
        '
        'CreateTeamsPresentbtn
        '
        Me.CreateTeamsPresentbtn.Location = New System.Drawing.Point(4, 65)
        Me.CreateTeamsPresentbtn.Name = "CreateTeamsPresentbtn"
        Me.CreateTeamsPresentbtn.Size = New System.Drawing.Size(96, 47)
        Me.CreateTeamsPresentbtn.TabIndex = 67
        Me.CreateTeamsPresentbtn.Text = "Create All Teams Present"
        Me.CreateTeamsPresentbtn.UseVisualStyleBackColor = True
        '
        'CreateTeamLstbtn
        '
        Me.CreateTeamLstbtn.Location = New System.Drawing.Point(102, 230)
        Me.CreateTeamLstbtn.Name = "CreateTeamLstbtn"
        Me.CreateTeamLstbtn.Size = New System.Drawing.Size(93, 50)
        Me.CreateTeamLstbtn.TabIndex = 66
        Me.CreateTeamLstbtn.Text = "Create Team List"
        Me.CreateTeamLstbtn.UseVisualStyleBackColor = True
        '
        'CreateTopTeambtn
        '
        Me.CreateTopTeambtn.Location = New System.Drawing.Point(7, 230)
        Me.CreateTopTeambtn.Name = "CreateTopTeambtn"
        Me.CreateTopTeambtn.Size = New System.Drawing.Size(93, 50)
        Me.CreateTopTeambtn.TabIndex = 65
        Me.CreateTopTeambtn.Text = "Create Top Team Standings"
        Me.CreateTopTeambtn.UseVisualStyleBackColor = True
        '
        'RiderTeamsAvailbtn
        '
        Me.RiderTeamsAvailbtn.Location = New System.Drawing.Point(100, 118)
        Me.RiderTeamsAvailbtn.Name = "RiderTeamsAvailbtn"
        Me.RiderTeamsAvailbtn.Size = New System.Drawing.Size(96, 47)
        Me.RiderTeamsAvailbtn.TabIndex = 59
        Me.RiderTeamsAvailbtn.Text = "Create All Rider Teams Available"
        Me.RiderTeamsAvailbtn.UseVisualStyleBackColor = True
        '
        'RiderNumbersAvailbtn
        '
        Me.RiderNumbersAvailbtn.Location = New System.Drawing.Point(5, 118)
        Me.RiderNumbersAvailbtn.Name = "RiderNumbersAvailbtn"
        Me.RiderNumbersAvailbtn.Size = New System.Drawing.Size(96, 47)
        Me.RiderNumbersAvailbtn.TabIndex = 58
        Me.RiderNumbersAvailbtn.Text = "Create All Rider Numbers Available"
        Me.RiderNumbersAvailbtn.UseVisualStyleBackColor = True
        '
        'CreateAllCoachesAvailbtn
        '
        Me.CreateAllCoachesAvailbtn.Location = New System.Drawing.Point(100, 65)
        Me.CreateAllCoachesAvailbtn.Name = "CreateAllCoachesAvailbtn"
        Me.CreateAllCoachesAvailbtn.Size = New System.Drawing.Size(96, 47)
        Me.CreateAllCoachesAvailbtn.TabIndex = 46
        Me.CreateAllCoachesAvailbtn.Text = "Create All Coaches Available"
        Me.CreateAllCoachesAvailbtn.UseVisualStyleBackColor = True
        '
        'CreateAllTeamsAvailbtn
        '
        Me.CreateAllTeamsAvailbtn.Location = New System.Drawing.Point(105, 2)
        Me.CreateAllTeamsAvailbtn.Name = "CreateAllTeamsAvailbtn"
        Me.CreateAllTeamsAvailbtn.Size = New System.Drawing.Size(91, 57)
        Me.CreateAllTeamsAvailbtn.TabIndex = 45
        Me.CreateAllTeamsAvailbtn.Text = "Create All Teams Present"
        Me.CreateAllTeamsAvailbtn.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(347, 146)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(74, 13)
        Me.Label3.TabIndex = 57
        Me.Label3.Text = "Misc. Forms"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(32, 143)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(117, 13)
        Me.Label4.TabIndex = 58
        Me.Label4.Text = "Current Meet Forms"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.CreateJudgePlaceRpts)
        Me.Panel2.Controls.Add(Me.CreateJudgebtn)
        Me.Panel2.Controls.Add(Me.CreateSlotbtn)
        Me.Panel2.Controls.Add(Me.CreateClassbtn)
        Me.Panel2.Controls.Add(Me.CreateAllIdivResultBtn)
        Me.Panel2.Location = New System.Drawing.Point(12, 158)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(217, 209)
        Me.Panel2.TabIndex = 59
        '
        'CreateJudgePlaceRpts
        '
        Me.CreateJudgePlaceRpts.Location = New System.Drawing.Point(60, 145)
        Me.CreateJudgePlaceRpts.Name = "CreateJudgePlaceRpts"
        Me.CreateJudgePlaceRpts.Size = New System.Drawing.Size(93, 53)
        Me.CreateJudgePlaceRpts.TabIndex = 65
        Me.CreateJudgePlaceRpts.Text = "Create Judge Placing Reports"
        Me.CreateJudgePlaceRpts.UseVisualStyleBackColor = True
        '
        'CreateJudgebtn
        '
        Me.CreateJudgebtn.Location = New System.Drawing.Point(109, 79)
        Me.CreateJudgebtn.Name = "CreateJudgebtn"
        Me.CreateJudgebtn.Size = New System.Drawing.Size(93, 62)
        Me.CreateJudgebtn.TabIndex = 64
        Me.CreateJudgebtn.Text = "Create Judge  Sheets for Event"
        Me.CreateJudgebtn.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.CreateSrEndofSeasonResults)
        Me.Panel3.Controls.Add(Me.CreateJrEndofSeasonResults)
        Me.Panel3.Location = New System.Drawing.Point(12, 423)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(212, 75)
        Me.Panel3.TabIndex = 60
        '
        'CreateSrEndofSeasonResults
        '
        Me.CreateSrEndofSeasonResults.Location = New System.Drawing.Point(106, 3)
        Me.CreateSrEndofSeasonResults.Name = "CreateSrEndofSeasonResults"
        Me.CreateSrEndofSeasonResults.Size = New System.Drawing.Size(101, 57)
        Me.CreateSrEndofSeasonResults.TabIndex = 55
        Me.CreateSrEndofSeasonResults.Text = "Create Senior End of Season Results"
        Me.CreateSrEndofSeasonResults.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(53, 384)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(127, 13)
        Me.Label2.TabIndex = 61
        Me.Label2.Text = "End of Season Forms"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(30, 407)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(78, 13)
        Me.Label5.TabIndex = 62
        Me.Label5.Text = "Junior Forms"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(133, 407)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(84, 13)
        Me.Label6.TabIndex = 63
        Me.Label6.Text = "Senior  Forms"
        '
        'Reports
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(525, 661)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Cancelbtn)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.DisplayFormbtn)
        Me.Controls.Add(Me.Randomizebtn)
        Me.Controls.Add(Me.DoneBtn)
        Me.Name = "Reports"
        Me.Text = "Reports"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CreateClassbtn As System.Windows.Forms.Button
    Friend WithEvents DoneBtn As System.Windows.Forms.Button
    Friend WithEvents DisplayFormbtn As System.Windows.Forms.Button
    Friend WithEvents Randomizebtn As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Cancelbtn As System.Windows.Forms.Button
    Friend WithEvents CreateSlotbtn As System.Windows.Forms.Button
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents CreateEvalbtn As System.Windows.Forms.Button
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CreateAllIdivResultBtn As System.Windows.Forms.Button
    Friend WithEvents CreateAllEvenTeamStadbtn As System.Windows.Forms.Button
    Friend WithEvents CreateJrOverallStandingsBtn As System.Windows.Forms.Button
    Friend WithEvents CreateJrEndofSeasonResults As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents RiderNumbersAvailbtn As System.Windows.Forms.Button
    Friend WithEvents CreateAllCoachesAvailbtn As System.Windows.Forms.Button
    Friend WithEvents CreateAllTeamsAvailbtn As System.Windows.Forms.Button
    Friend WithEvents RiderTeamsAvailbtn As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CreateSrEndofSeasonResults As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CreateJudgebtn As System.Windows.Forms.Button
    Friend WithEvents CreateTopTeambtn As System.Windows.Forms.Button
    Friend WithEvents CreateTeamLstbtn As System.Windows.Forms.Button
    Friend WithEvents CreateTeamsPresentbtn As System.Windows.Forms.Button
    Friend WithEvents CreateJudgePlaceRpts As System.Windows.Forms.Button
End Class
