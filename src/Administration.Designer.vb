<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Administration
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.HorseGrid = New System.Windows.Forms.DataGridView()
        Me.RiderNumberCol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HorseNameCol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TeamCol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RegistrationCol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MeetSchedulebtn = New System.Windows.Forms.Button()
        Me.ClearOneMeetbtn = New System.Windows.Forms.Button()
        Me.ImportTeamsbtn = New System.Windows.Forms.Button()
        Me.JudgeAssignmentbtn = New System.Windows.Forms.Button()
        Me.AddHorsebtn = New System.Windows.Forms.Button()
        Me.EditHorsebtn = New System.Windows.Forms.Button()
        Me.LookupHorsebtn = New System.Windows.Forms.Button()
        Me.Closebtn = New System.Windows.Forms.Button()
        CType(Me.HorseGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(12, 12)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(560, 40)
        Me.TextBox2.TabIndex = 0
        '
        'HorseGrid
        '
        Me.HorseGrid.AllowUserToAddRows = False
        Me.HorseGrid.AllowUserToDeleteRows = False
        Me.HorseGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.RiderNumberCol, Me.HorseNameCol, Me.TeamCol, Me.RegistrationCol})
        Me.HorseGrid.Location = New System.Drawing.Point(12, 112)
        Me.HorseGrid.MultiSelect = False
        Me.HorseGrid.Name = "HorseGrid"
        Me.HorseGrid.ReadOnly = True
        Me.HorseGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.HorseGrid.Size = New System.Drawing.Size(560, 200)
        Me.HorseGrid.TabIndex = 1
        '
        'RiderNumberCol
        '
        Me.RiderNumberCol.HeaderText = "Rider #"
        Me.RiderNumberCol.Name = "RiderNumberCol"
        Me.RiderNumberCol.Width = 70
        '
        'HorseNameCol
        '
        Me.HorseNameCol.HeaderText = "Horse Name"
        Me.HorseNameCol.Name = "HorseNameCol"
        Me.HorseNameCol.Width = 150
        '
        'TeamCol
        '
        Me.TeamCol.HeaderText = "Team"
        Me.TeamCol.Name = "TeamCol"
        Me.TeamCol.Width = 170
        '
        'RegistrationCol
        '
        Me.RegistrationCol.HeaderText = "Registration"
        Me.RegistrationCol.Name = "RegistrationCol"
        Me.RegistrationCol.Width = 120
        '
        'MeetSchedulebtn
        '
        Me.MeetSchedulebtn.Location = New System.Drawing.Point(12, 62)
        Me.MeetSchedulebtn.Name = "MeetSchedulebtn"
        Me.MeetSchedulebtn.Size = New System.Drawing.Size(130, 40)
        Me.MeetSchedulebtn.TabIndex = 2
        Me.MeetSchedulebtn.Text = "Meet Schedule"
        Me.MeetSchedulebtn.UseVisualStyleBackColor = True
        '
        'ClearOneMeetbtn
        '
        Me.ClearOneMeetbtn.Location = New System.Drawing.Point(152, 62)
        Me.ClearOneMeetbtn.Name = "ClearOneMeetbtn"
        Me.ClearOneMeetbtn.Size = New System.Drawing.Size(130, 40)
        Me.ClearOneMeetbtn.TabIndex = 3
        Me.ClearOneMeetbtn.Text = "Clear One Meet"
        Me.ClearOneMeetbtn.UseVisualStyleBackColor = True
        '
        'ImportTeamsbtn
        '
        Me.ImportTeamsbtn.Location = New System.Drawing.Point(292, 62)
        Me.ImportTeamsbtn.Name = "ImportTeamsbtn"
        Me.ImportTeamsbtn.Size = New System.Drawing.Size(130, 40)
        Me.ImportTeamsbtn.TabIndex = 4
        Me.ImportTeamsbtn.Text = "Import Teams"
        Me.ImportTeamsbtn.UseVisualStyleBackColor = True
        '
        'JudgeAssignmentbtn
        '
        Me.JudgeAssignmentbtn.Location = New System.Drawing.Point(432, 62)
        Me.JudgeAssignmentbtn.Name = "JudgeAssignmentbtn"
        Me.JudgeAssignmentbtn.Size = New System.Drawing.Size(130, 40)
        Me.JudgeAssignmentbtn.TabIndex = 5
        Me.JudgeAssignmentbtn.Text = "Judge Assignment"
        Me.JudgeAssignmentbtn.UseVisualStyleBackColor = True
        '
        'AddHorsebtn
        '
        Me.AddHorsebtn.Location = New System.Drawing.Point(12, 322)
        Me.AddHorsebtn.Name = "AddHorsebtn"
        Me.AddHorsebtn.Size = New System.Drawing.Size(130, 40)
        Me.AddHorsebtn.TabIndex = 6
        Me.AddHorsebtn.Text = "Add Horse"
        Me.AddHorsebtn.UseVisualStyleBackColor = True
        '
        'EditHorsebtn
        '
        Me.EditHorsebtn.Location = New System.Drawing.Point(152, 322)
        Me.EditHorsebtn.Name = "EditHorsebtn"
        Me.EditHorsebtn.Size = New System.Drawing.Size(130, 40)
        Me.EditHorsebtn.TabIndex = 7
        Me.EditHorsebtn.Text = "Edit Horse"
        Me.EditHorsebtn.UseVisualStyleBackColor = True
        '
        'LookupHorsebtn
        '
        Me.LookupHorsebtn.Location = New System.Drawing.Point(292, 322)
        Me.LookupHorsebtn.Name = "LookupHorsebtn"
        Me.LookupHorsebtn.Size = New System.Drawing.Size(130, 40)
        Me.LookupHorsebtn.TabIndex = 8
        Me.LookupHorsebtn.Text = "Lookup Horse"
        Me.LookupHorsebtn.UseVisualStyleBackColor = True
        '
        'Closebtn
        '
        Me.Closebtn.Location = New System.Drawing.Point(432, 322)
        Me.Closebtn.Name = "Closebtn"
        Me.Closebtn.Size = New System.Drawing.Size(130, 40)
        Me.Closebtn.TabIndex = 9
        Me.Closebtn.Text = "Close"
        Me.Closebtn.UseVisualStyleBackColor = True
        '
        'Administration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 374)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.HorseGrid)
        Me.Controls.Add(Me.MeetSchedulebtn)
        Me.Controls.Add(Me.ClearOneMeetbtn)
        Me.Controls.Add(Me.ImportTeamsbtn)
        Me.Controls.Add(Me.JudgeAssignmentbtn)
        Me.Controls.Add(Me.AddHorsebtn)
        Me.Controls.Add(Me.EditHorsebtn)
        Me.Controls.Add(Me.LookupHorsebtn)
        Me.Controls.Add(Me.Closebtn)
        Me.Name = "Administration"
        Me.Text = "Administration"
        CType(Me.HorseGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents HorseGrid As System.Windows.Forms.DataGridView
    Friend WithEvents RiderNumberCol As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HorseNameCol As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TeamCol As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RegistrationCol As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MeetSchedulebtn As System.Windows.Forms.Button
    Friend WithEvents ClearOneMeetbtn As System.Windows.Forms.Button
    Friend WithEvents ImportTeamsbtn As System.Windows.Forms.Button
    Friend WithEvents JudgeAssignmentbtn As System.Windows.Forms.Button
    Friend WithEvents AddHorsebtn As System.Windows.Forms.Button
    Friend WithEvents EditHorsebtn As System.Windows.Forms.Button
    Friend WithEvents LookupHorsebtn As System.Windows.Forms.Button
    Friend WithEvents Closebtn As System.Windows.Forms.Button
End Class
