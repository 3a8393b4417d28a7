Partial Public Class JuniorMultiDivisionMultiRing
    Sub loadmultischedule()
    End Sub

    Sub PartnerlstwasSelected(ByVal ridergridview As DataGridView, ByVal teamgridview As DataGridView, ByVal partnerlst As ListBox, ByVal e As EventArgs)
    End Sub
End Class
