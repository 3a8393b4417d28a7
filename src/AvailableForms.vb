''' <summary>
''' Lists the report pages made so far under forms and opens the one chosen.
''' </summary>
Public Class AvailableForms

    Private Sub AvailableForms_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ListBox1.Items.Clear()
        If IO.Directory.Exists("forms") Then
            ' Every .htm page in forms and its subfolders, as paths starting with forms; sorting
            ' keeps each folder's pages together.
            Dim pages() As String = IO.Directory.GetFiles("forms", "*.htm", IO.SearchOption.AllDirectories)
            Array.Sort(pages)
            For x = 0 To UBound(pages)
                ListBox1.Items.Add(pages(x))
            Next
        End If
    End Sub

    Private Sub Openbtn_Click(sender As Object, e As EventArgs) Handles Openbtn.Click, ListBox1.DoubleClick
        ' Nothing is selected, so there is nothing to open.
        If ListBox1.SelectedIndex = -1 Then Exit Sub
        Try
            ' The relative path is resolved against the current directory, and the page opens in
            ' the program the system uses for it.
            Process.Start(IO.Path.GetFullPath(ListBox1.SelectedItem))
        Catch Excpt As Exception
            MessageBox.Show("Cannot read file from disk. Original error: " & Excpt.Message)
        End Try
    End Sub

    Private Sub Closebtn_Click(sender As Object, e As EventArgs) Handles Closebtn.Click
        Me.Close()
    End Sub
End Class
