''' <summary>
''' Changes the district number. It is kept in My.Settings, so the next start loads it again.
''' </summary>
Public Class DistrictNumberDialog

    Private Sub DistrictNumberDialog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TextBox1.Text = DistrictTracker.DistrictNumber
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        DistrictTracker.DistrictNumber = Trim(TextBox1.Text)
        My.Settings.DistrictNumber = DistrictTracker.DistrictNumber
        My.Settings.Save()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
