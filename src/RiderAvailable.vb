''' <summary>
''' Marks the riders of the meet who are not available: a checked rider gets "X" in its
''' notavailable, which keeps it off the scheduling grids until Update saves it so.
''' </summary>
Public Class RiderAvailable
    Dim riders As New List(Of Integer)

    Private Sub RiderAvailable_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CheckedListBox1.Items.Clear()
        riders.Clear()
        For r = 0 To UBound(MeetRiders)
            If MeetRiders(r).ridernumber <> "" Then
                CheckedListBox1.Items.Add(MeetRiders(r).ridernumber & "  " & MeetRiders(r).lastname & "  " & MeetRiders(r).teamname, MeetRiders(r).notavailable = "X")
                riders.Add(r)
            End If
        Next
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        For i = 0 To riders.Count - 1
            MeetRiders(riders(i)).notavailable = If(CheckedListBox1.GetItemChecked(i), "X", "")
        Next
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
