Partial Public Class JuniorMultiDivisionMultiRing
    ''' <summary>
    ''' Prepares the four ring tabs and the arrays the load fills, reloads the meet's riders, then
    ''' runs loadoldmultidatagriddata, which fills the grids.
    ''' </summary>
    Sub loadmultischedule()
        initialall(ADivisionRiders, ADivisionTeams, APartnerlst)
        initialall(BDivisionRiders, BDivisionTeams, BPartnerlst)
        initialall(CDivisionRiders, CDivisionTeams, CPartnerlst)
        initialall(DDivisionRiders, DDivisionTeams, DPartnerlst)
        loadjclasses(jclasses, ADivisionRiders, ADivisionTeams, Aclass1pic, Aclass2pic, Aclass3pic, Aclass4pic, Aclass5pic, Aclass6pic, Aclass7pic, Aclass8pic, Aclass9pic, Aclass10pic, Aclass11pic, Aclass12pic, Aclass13pic, Aclass14pic, Aclass15pic, Aclass16pic, Aclass17pic, Aclass18pic)
        loadjclasses(jclasses, BDivisionRiders, BDivisionTeams, Bclass1pic, Bclass2pic, Bclass3pic, Bclass4pic, Bclass5pic, Bclass6pic, Bclass7pic, Bclass8pic, Bclass9pic, Bclass10pic, Bclass11pic, Bclass12pic, Bclass13pic, Bclass14pic, Bclass15pic, Bclass16pic, Bclass17pic, Bclass18pic)
        loadjclasses(jclasses, CDivisionRiders, CDivisionTeams, Cclass1pic, Cclass2pic, Cclass3pic, Cclass4pic, Cclass5pic, Cclass6pic, Cclass7pic, Cclass8pic, Cclass9pic, Cclass10pic, Cclass11pic, Cclass12pic, Cclass13pic, Cclass14pic, Cclass15pic, Cclass16pic, Cclass17pic, Cclass18pic)
        loadjclasses(jclasses, DDivisionRiders, DDivisionTeams, Dclass1pic, Dclass2pic, Dclass3pic, Dclass4pic, Dclass5pic, Dclass6pic, Dclass7pic, Dclass8pic, Dclass9pic, Dclass10pic, Dclass11pic, Dclass12pic, Dclass13pic, Dclass14pic, Dclass15pic, Dclass16pic, Dclass17pic, Dclass18pic)
        TextBox6.Text = Now()
        TextBox1.Text = currentmeet.TypeofMeet & " Meet Number " & currentmeet.MeetNumber & "   Number of Rings available " & currentmeet.NumberofRings & " on " & currentmeet.MeetDate
        ReDim teamringassignment(10)
        ReDim teamentryslots(30)
        For i = 0 To UBound(teamentryslots)
            ReDim teamentryslots(i).teamslotsavail(25)
        Next
        ReDim MeetTeams(10)
        DistrictTracker.loadmeetriders()
        loadoldmultidatagriddata()
    End Sub

    ''' <summary>
    ''' Puts the partner picked in a tab's list into the partner cell of the rider last clicked,
    ''' then empties and hides the list, as JuniorOneTeam does with its one list.
    ''' </summary>
    Sub PartnerlstwasSelected(ByVal ridergridview As DataGridView, ByVal teamgridview As DataGridView, ByVal partnerlst As ListBox, ByVal e As EventArgs)
        If partnerlst.SelectedItem <> "" Then
            ridergridview.Rows(currentrow).Cells(jglobals.partnernumber).Value = partnerlst.SelectedItem
        End If
        partnerlst.Refresh()
        partnerlst.ClearSelected()
        partnerlst.Items.Clear()
        partnerlst.Visible = False
    End Sub

    Private Sub CPartnerlst_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CPartnerlst.SelectedIndexChanged
        PartnerlstwasSelected(CDivisionRiders, CDivisionTeams, CPartnerlst, e)
    End Sub

    Private Sub DPartnerlst_SelectedIndexChanged(sender As Object, e As EventArgs) Handles DPartnerlst.SelectedIndexChanged
        PartnerlstwasSelected(DDivisionRiders, DDivisionTeams, DPartnerlst, e)
    End Sub

    ''' <summary>A click in a team grid keeps its tab, as a click in a rider grid does.</summary>
    Private Sub DivisionTeams_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles ADivisionTeams.CellContentClick, BDivisionTeams.CellContentClick, CDivisionTeams.CellContentClick, DDivisionTeams.CellContentClick
        tabcontrolselected = CType(sender, DataGridView).Parent
    End Sub

    ''' <summary>Saves every rider's classes and rings, reloads the meet's riders and rebuilds the class sheets.</summary>
    Private Sub Updatebtn_Click(sender As Object, e As EventArgs) Handles Updatebtn.Click
        updatemeetmultiriders("Junior")
        DistrictTracker.loadmeetriders()
        Reports.createclassSheets()
        Me.Dispose()
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.Dispose()
        Me.Close()
    End Sub
End Class
