<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AvailableForms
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
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Openbtn = New System.Windows.Forms.Button()
        Me.Closebtn = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ListBox1
        '
        Me.ListBox1.Location = New System.Drawing.Point(12, 12)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Size = New System.Drawing.Size(496, 330)
        Me.ListBox1.TabIndex = 0
        '
        'Openbtn
        '
        Me.Openbtn.Location = New System.Drawing.Point(352, 355)
        Me.Openbtn.Name = "Openbtn"
        Me.Openbtn.Size = New System.Drawing.Size(75, 30)
        Me.Openbtn.TabIndex = 1
        Me.Openbtn.Text = "Open"
        Me.Openbtn.UseVisualStyleBackColor = True
        '
        'Closebtn
        '
        Me.Closebtn.Location = New System.Drawing.Point(433, 355)
        Me.Closebtn.Name = "Closebtn"
        Me.Closebtn.Size = New System.Drawing.Size(75, 30)
        Me.Closebtn.TabIndex = 2
        Me.Closebtn.Text = "Close"
        Me.Closebtn.UseVisualStyleBackColor = True
        '
        'AvailableForms
        '
        Me.AcceptButton = Me.Openbtn
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Closebtn
        Me.ClientSize = New System.Drawing.Size(520, 400)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Openbtn)
        Me.Controls.Add(Me.Closebtn)
        Me.Name = "AvailableForms"
        Me.Text = "Display Forms ready for Viewing"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Openbtn As System.Windows.Forms.Button
    Friend WithEvents Closebtn As System.Windows.Forms.Button
End Class
