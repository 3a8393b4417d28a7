''' <summary>
''' Marks the classes whose sheets list the riders in random order: a checked class gets "X" in
''' randomevents, which is indexed by the class's place in the meet's class list plus one, as
''' Reports.createclassSheets reads it.
''' </summary>
Public Class randomclass
    Dim places As New List(Of Integer)

    Private Sub randomclass_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim classes As Array = If(currentmeet.TypeofMeet = "Junior", CType(jclasses, Array), sclasses)
        CheckedListBox1.Items.Clear()
        places.Clear()
        For x = 1 To classes.Length
            Dim oneclass = classes.GetValue(x - 1)
            If oneclass.classname <> "" Then
                CheckedListBox1.Items.Add(oneclass.classnumber & "  " & oneclass.classname, UCase(randomevents(x).randomyes) = "X")
                places.Add(x)
            End If
        Next
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        For i = 0 To places.Count - 1
            randomevents(places(i)).randomyes = If(CheckedListBox1.GetItemChecked(i), "X", "")
        Next
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
