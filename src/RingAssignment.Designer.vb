<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RingAssignment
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
        Me.RingGrid = New System.Windows.Forms.DataGridView()
        Me.TeamNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DivisionColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RingColumn = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.TeamCodeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        CType(Me.RingGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RingGrid
        '
        Me.RingGrid.AllowUserToAddRows = False
        Me.RingGrid.AllowUserToDeleteRows = False
        Me.RingGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TeamNameColumn, Me.DivisionColumn, Me.RingColumn, Me.TeamCodeColumn})
        Me.RingGrid.Location = New System.Drawing.Point(12, 12)
        Me.RingGrid.Name = "RingGrid"
        Me.RingGrid.RowHeadersVisible = False
        Me.RingGrid.Size = New System.Drawing.Size(436, 330)
        Me.RingGrid.TabIndex = 0
        '
        'TeamNameColumn
        '
        Me.TeamNameColumn.HeaderText = "Team"
        Me.TeamNameColumn.Name = "TeamNameColumn"
        Me.TeamNameColumn.ReadOnly = True
        Me.TeamNameColumn.Width = 200
        '
        'DivisionColumn
        '
        Me.DivisionColumn.HeaderText = "Division"
        Me.DivisionColumn.Name = "DivisionColumn"
        Me.DivisionColumn.ReadOnly = True
        Me.DivisionColumn.Width = 60
        '
        'RingColumn
        '
        Me.RingColumn.HeaderText = "Ring"
        Me.RingColumn.Name = "RingColumn"
        Me.RingColumn.Width = 70
        '
        'TeamCodeColumn
        '
        Me.TeamCodeColumn.HeaderText = "Team #"
        Me.TeamCodeColumn.Name = "TeamCodeColumn"
        Me.TeamCodeColumn.ReadOnly = True
        Me.TeamCodeColumn.Width = 60
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(292, 355)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(75, 30)
        Me.OK_Button.TabIndex = 1
        Me.OK_Button.Text = "OK"
        Me.OK_Button.UseVisualStyleBackColor = True
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Location = New System.Drawing.Point(373, 355)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 30)
        Me.Cancel_Button.TabIndex = 2
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.UseVisualStyleBackColor = True
        '
        'RingAssignment
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(460, 400)
        Me.Controls.Add(Me.RingGrid)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Name = "RingAssignment"
        Me.Text = "Ring Assignment"
        CType(Me.RingGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RingGrid As System.Windows.Forms.DataGridView
    Friend WithEvents TeamNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DivisionColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RingColumn As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents TeamCodeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
End Class
