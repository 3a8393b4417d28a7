Imports System.Data.SqlServerCe
''' <summary>
''' The mode comes from Administration.btntype: InStr gives a nonzero position when it contains
''' "Edit", "Add" or "Lookup", and Edit is tested first, then Add, then Lookup.
''' </summary>
Public Class AddHorse
    Public onehorse As Districtglobals.horse = New Districtglobals.horse

    Public Sub New()
        Dim I As Integer = 0

        Dim testarray(10) As String

        ' This call is required by the designer.
        InitializeComponent()

        '  determine if adding a horse or editing a horse
        If InStr(Administration.btntype, "Edit") Then
            Me.Text = " Edit Existing Horse"
            sqlcallsadmin.getonehorse(Administration.horserecord, onehorse)
            '  load controls from old data
            Me.TextBox1.Text = onehorse.Name
            Me.TextBox1.ReadOnly = True

            '   next textbox intialized to value
            Me.TextBox2.Text = onehorse.Registration

            '  load list box for horses location 
            sqlcallsadmin.getridernumbers(testarray)
            ' testarray holds 11 slots (0 to 10); slots getridernumbers leaves empty stay Nothing
            ' and are skipped so no blank rows appear.
            For I = 0 To UBound(testarray)
                If testarray(I) Is Nothing Then
                    Continue For
                End If
                ListBox1.Items.Add(testarray(I))
            Next I
            '   find rider number in array and show it in listbox 
            I = ListBox1.FindString(onehorse.RiderNumber)
            ' FindString matches the start of an item, ignoring case, so the first item beginning
            ' with the rider number is selected.
            If I = -1 Then
                MessageBox.Show("Rider Number is not available in ListBox")
            Else
                ListBox1.SetSelected(I, True)
            End If
            ' Leave here so the Add and Lookup setup below does not also run.
            Exit Sub
        End If
        '  set up form based on edit or add
        If InStr(Administration.btntype, "Add") Then
            Me.Text = " Add a Horse"
            Me.TextBox1.ReadOnly = False
            Me.TextBox1.Focus()
            sqlcallsadmin.getridernumbers(testarray)
            For I = 0 To UBound(testarray)
                If testarray(I) Is Nothing Then
                    Continue For
                End If
                ListBox1.Items.Add(testarray(I))
            Next I
            Exit Sub
        End If
        If InStr(Administration.btntype, "Lookup") Then
            Me.Text = "Look up Horse"
            sqlcallsadmin.getonehorse(Administration.horserecord, onehorse)
            '  load controls from old data
            Me.TextBox1.Text = onehorse.Name
            Me.TextBox1.ReadOnly = True

            '   next textbox intialized to value
            TextBox2.Text = onehorse.Registration

            '  load list box for horses location 
            sqlcallsadmin.getridernumbers(testarray)
            For I = 0 To UBound(testarray)
                If testarray(I) Is Nothing Then
                    Continue For
                End If
                ListBox1.Items.Add(testarray(I))
            Next I
            '   find rider number in array and show it in listbox 
            I = ListBox1.FindString(onehorse.RiderNumber)
            If I = -1 Then
                MessageBox.Show("Rider Number is not available in ListBox")

            Else
                ListBox1.SetSelected(I, True)
            End If
        End If


    End Sub


    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Dim returnvalue As MsgBoxResult
        Dim testarray() As String

        Me.DialogResult = System.Windows.Forms.DialogResult.OK

        '   was the save (OK ) button pressed but where we editing a record ?
        If InStr(Administration.btntype, "Edit") Then
            '   if so update from form to record
            ' Each list item is split on " - ": field 0 is the rider number, field 2 the team name
            ' and field 3 the team code, so an item needs at least four fields; field 1 is not
            ' stored. With no rider selected the horse keeps the rider it has.
            If ListBox1.SelectedIndex <> -1 Then
                testarray = Split(ListBox1.SelectedItem, " - ")
                onehorse.RiderNumber = testarray(0)
                onehorse.Teamcode = testarray(3)
                onehorse.Teamname = testarray(2)
            End If
            onehorse.Name = TextBox1.Text
            onehorse.Registration = TextBox2.Text


            ' The stored row is found by the rider and name the horse was opened with.
            sqlcallsadmin.updateonehorse(onehorse, Administration.horserecord)
            ' Style 4 shows Yes and No buttons.
            returnvalue = MsgBox("Horse was updated - update again?", 4, "Horse was updated")
            If returnvalue = MsgBoxResult.No Then
                Me.Dispose()
                Me.Close()
            Else
                ' Yes keeps the dialog open with the fields cleared for another entry, reusing the
                ' same onehorse object.
                Me.TextBox1.Focus()
                Me.TextBox2.Text = ""
                Me.TextBox1.Text = ""
                Me.ListBox1.SelectedIndex = (-1)
            End If
            Exit Sub
        End If
        '   was the save (OK ) button pressed but where we adding a record ?
        If InStr(Administration.btntype, "Add") Then
            '    if so add record 
            If Me.TextBox1.Text = "" Or Me.TextBox2.Text = "" Or Me.ListBox1.SelectedIndex = (-1) Then
                ' Nothing is saved unless a name, a Coggins number and a rider are all given.
                returnvalue = MsgBox("Horse was not added - add again?", 4, "Horse Not added")
                If returnvalue = MsgBoxResult.No Then
                    Me.Dispose()
                    Me.Close()
                Else
                    Me.TextBox1.Focus()
                End If
            Else
                testarray = Split(ListBox1.SelectedItem, " - ")
                onehorse.RiderNumber = testarray(0)
                onehorse.Teamcode = testarray(3)
                onehorse.Teamname = testarray(2)
                onehorse.Name = Me.TextBox1.Text
                onehorse.Registration = Me.TextBox2.Text
                ' no error if here add record pass value 

                sqlcallsadmin.addahorse(onehorse)
                returnvalue = MsgBox("Horse was added - add again?", 4, "Horse was added")
                If returnvalue = MsgBoxResult.No Then
                    Me.Dispose()
                    Me.Close()
                Else
                    Me.TextBox1.Focus()
                    Me.TextBox2.Text = ""
                    Me.TextBox1.Text = ""
                    Me.ListBox1.SelectedIndex = (-1)

                End If
            End If
            Exit Sub
        End If
        ' Lookup saves nothing; OK only leaves DialogResult set to OK.
        If InStr(Administration.btntype, "Lookup") Then

        End If


    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Dispose()
        Me.Close()
    End Sub

End Class
