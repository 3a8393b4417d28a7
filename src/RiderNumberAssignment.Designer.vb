<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RiderNumberAssignment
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.StoredRiders = New System.Windows.Forms.DataGridView()
        Me.StoredLastName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StoredFirstName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StoredNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StoredGrade = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StoredTeamCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ImportRiders = New System.Windows.Forms.DataGridView()
        Me.ImportName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ImportGrade = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ImportNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AssignedNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        CType(Me.StoredRiders, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImportRiders, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.AutoSize = True
        Me.Label1.Size = New System.Drawing.Size(80, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Team"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(100, 12)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(440, 20)
        Me.TextBox1.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.AutoSize = True
        Me.Label2.Size = New System.Drawing.Size(200, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Riders already on the team"
        '
        'StoredRiders
        '
        Me.StoredRiders.AllowUserToAddRows = False
        Me.StoredRiders.AllowUserToDeleteRows = False
        Me.StoredRiders.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.StoredLastName, Me.StoredFirstName, Me.StoredNumber, Me.StoredGrade, Me.StoredTeamCode})
        Me.StoredRiders.Location = New System.Drawing.Point(12, 62)
        Me.StoredRiders.Name = "StoredRiders"
        Me.StoredRiders.ReadOnly = True
        Me.StoredRiders.RowHeadersVisible = False
        Me.StoredRiders.Size = New System.Drawing.Size(528, 140)
        Me.StoredRiders.TabIndex = 3
        '
        'StoredLastName
        '
        Me.StoredLastName.HeaderText = "Last Name"
        Me.StoredLastName.Name = "StoredLastName"
        Me.StoredLastName.Width = 130
        '
        'StoredFirstName
        '
        Me.StoredFirstName.HeaderText = "First Name"
        Me.StoredFirstName.Name = "StoredFirstName"
        Me.StoredFirstName.Width = 130
        '
        'StoredNumber
        '
        Me.StoredNumber.HeaderText = "Rider Number"
        Me.StoredNumber.Name = "StoredNumber"
        Me.StoredNumber.Width = 90
        '
        'StoredGrade
        '
        Me.StoredGrade.HeaderText = "Grade"
        Me.StoredGrade.Name = "StoredGrade"
        Me.StoredGrade.Width = 80
        '
        'StoredTeamCode
        '
        Me.StoredTeamCode.HeaderText = "Team #"
        Me.StoredTeamCode.Name = "StoredTeamCode"
        Me.StoredTeamCode.Width = 60
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 215)
        Me.Label3.Name = "Label3"
        Me.Label3.AutoSize = True
        Me.Label3.Size = New System.Drawing.Size(200, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Riders imported"
        '
        'ImportRiders
        '
        Me.ImportRiders.AllowUserToAddRows = False
        Me.ImportRiders.AllowUserToDeleteRows = False
        Me.ImportRiders.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ImportName, Me.ImportGrade, Me.ImportNumber, Me.AssignedNumber})
        Me.ImportRiders.Location = New System.Drawing.Point(12, 232)
        Me.ImportRiders.Name = "ImportRiders"
        Me.ImportRiders.ReadOnly = True
        Me.ImportRiders.RowHeadersVisible = False
        Me.ImportRiders.Size = New System.Drawing.Size(528, 180)
        Me.ImportRiders.TabIndex = 5
        '
        'ImportName
        '
        Me.ImportName.HeaderText = "Rider Name"
        Me.ImportName.Name = "ImportName"
        Me.ImportName.Width = 200
        '
        'ImportGrade
        '
        Me.ImportGrade.HeaderText = "Grade"
        Me.ImportGrade.Name = "ImportGrade"
        Me.ImportGrade.Width = 80
        '
        'ImportNumber
        '
        Me.ImportNumber.HeaderText = "Number in File"
        Me.ImportNumber.Name = "ImportNumber"
        Me.ImportNumber.Width = 110
        '
        'AssignedNumber
        '
        Me.AssignedNumber.HeaderText = "Rider Number"
        Me.AssignedNumber.Name = "AssignedNumber"
        Me.AssignedNumber.Width = 110
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(384, 425)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(75, 30)
        Me.OK_Button.TabIndex = 6
        Me.OK_Button.Text = "Import"
        Me.OK_Button.UseVisualStyleBackColor = True
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Location = New System.Drawing.Point(465, 425)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 30)
        Me.Cancel_Button.TabIndex = 7
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.UseVisualStyleBackColor = True
        '
        'RiderNumberAssignment
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(560, 470)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.StoredRiders)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ImportRiders)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Name = "RiderNumberAssignment"
        Me.Text = "Rider Number Assignment"
        CType(Me.StoredRiders, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImportRiders, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents StoredRiders As System.Windows.Forms.DataGridView
    Friend WithEvents StoredLastName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StoredFirstName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StoredNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StoredGrade As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StoredTeamCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ImportRiders As System.Windows.Forms.DataGridView
    Friend WithEvents ImportName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ImportGrade As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ImportNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AssignedNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
End Class
