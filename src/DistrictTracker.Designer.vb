<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DistrictTracker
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
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Administrationbtn = New System.Windows.Forms.Button()
        Me.Reportsbtn = New System.Windows.Forms.Button()
        Me.Schedulebtn = New System.Windows.Forms.Button()
        Me.OneTeamlst = New System.Windows.Forms.ComboBox()
        Me.OneTeambtn = New System.Windows.Forms.Button()
        Me.Exitbtn = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(12, 12)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(460, 50)
        Me.TextBox1.TabIndex = 0
        '
        'Administrationbtn
        '
        Me.Administrationbtn.Location = New System.Drawing.Point(12, 80)
        Me.Administrationbtn.Name = "Administrationbtn"
        Me.Administrationbtn.Size = New System.Drawing.Size(140, 40)
        Me.Administrationbtn.TabIndex = 1
        Me.Administrationbtn.Text = "Administration"
        Me.Administrationbtn.UseVisualStyleBackColor = True
        '
        'Reportsbtn
        '
        Me.Reportsbtn.Location = New System.Drawing.Point(12, 130)
        Me.Reportsbtn.Name = "Reportsbtn"
        Me.Reportsbtn.Size = New System.Drawing.Size(140, 40)
        Me.Reportsbtn.TabIndex = 1
        Me.Reportsbtn.Text = "Reports"
        Me.Reportsbtn.UseVisualStyleBackColor = True
        '
        'Schedulebtn
        '
        Me.Schedulebtn.Location = New System.Drawing.Point(172, 80)
        Me.Schedulebtn.Name = "Schedulebtn"
        Me.Schedulebtn.Size = New System.Drawing.Size(140, 40)
        Me.Schedulebtn.TabIndex = 3
        Me.Schedulebtn.Text = "Schedule Meet Riders"
        Me.Schedulebtn.UseVisualStyleBackColor = True
        '
        'OneTeamlst
        '
        Me.OneTeamlst.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.OneTeamlst.Location = New System.Drawing.Point(172, 130)
        Me.OneTeamlst.Name = "OneTeamlst"
        Me.OneTeamlst.Size = New System.Drawing.Size(140, 21)
        Me.OneTeamlst.TabIndex = 4
        '
        'OneTeambtn
        '
        Me.OneTeambtn.Location = New System.Drawing.Point(332, 130)
        Me.OneTeambtn.Name = "OneTeambtn"
        Me.OneTeambtn.Size = New System.Drawing.Size(140, 40)
        Me.OneTeambtn.TabIndex = 5
        Me.OneTeambtn.Text = "Schedule One Team"
        Me.OneTeambtn.UseVisualStyleBackColor = True
        '
        'Exitbtn
        '
        Me.Exitbtn.Location = New System.Drawing.Point(332, 80)
        Me.Exitbtn.Name = "Exitbtn"
        Me.Exitbtn.Size = New System.Drawing.Size(140, 40)
        Me.Exitbtn.TabIndex = 2
        Me.Exitbtn.Text = "Exit"
        Me.Exitbtn.UseVisualStyleBackColor = True
        '
        'DistrictTracker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 181)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Administrationbtn)
        Me.Controls.Add(Me.Reportsbtn)
        Me.Controls.Add(Me.Schedulebtn)
        Me.Controls.Add(Me.OneTeamlst)
        Me.Controls.Add(Me.OneTeambtn)
        Me.Controls.Add(Me.Exitbtn)
        Me.Name = "DistrictTracker"
        Me.Text = "District Tracker"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Administrationbtn As System.Windows.Forms.Button
    Friend WithEvents Reportsbtn As System.Windows.Forms.Button
    Friend WithEvents Schedulebtn As System.Windows.Forms.Button
    Friend WithEvents OneTeamlst As System.Windows.Forms.ComboBox
    Friend WithEvents OneTeambtn As System.Windows.Forms.Button
    Friend WithEvents Exitbtn As System.Windows.Forms.Button
End Class
