''' <summary>
''' Lays out a ring tab of the multi-ring scheduling screens: the class pictures, the rider grid,
''' the team grid and the partner list, with the grid columns at the indexes the screens' code and
''' utilities read (jclassglobals and sclassglobals).
''' </summary>
Module multiringlayout
    ''' <summary>
    ''' A grid whose columns follow kinds, one letter a column: B a button column, T a text column.
    ''' headers gives the column titles; loadjclasses and loadsclasses title the class columns.
    ''' </summary>
    Function makegrid(ByVal kinds As String, ByVal headers() As String, ByVal top As Integer, ByVal height As Integer) As DataGridView
        Dim grid As New DataGridView With {.AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .RowHeadersVisible = False,
                                           .Location = New Point(6, top), .Size = New Size(1150, height)}
        For i = 0 To kinds.Length - 1
            Dim column As DataGridViewColumn = If(kinds(i) = "B"c, New DataGridViewButtonColumn(), CType(New DataGridViewTextBoxColumn With {.ReadOnly = True}, DataGridViewColumn))
            column.HeaderText = If(i < headers.Length, headers(i), "")
            column.Width = If(i = 0, 120, 44)
            column.SortMode = DataGridViewColumnSortMode.NotSortable
            grid.Columns.Add(column)
        Next
        Return grid
    End Function

    ''' <summary>Puts the pictures above the class columns of the rider grid, then the grids and the partner list.</summary>
    Sub layouttab(ByVal tab As TabPage, ByVal ring As Integer, ByVal ridergrid As DataGridView, ByVal teamgrid As DataGridView,
                  ByVal partnerlst As ListBox, ByVal pictures() As PictureBox)
        tab.Text = "Ring " & ring
        tab.Controls.Add(partnerlst)
        partnerlst.Location = New Point(6 + 120 + 44 * 19, 90)
        partnerlst.Size = New Size(46, 82)
        partnerlst.Visible = False
        For k = 0 To pictures.Length - 1
            pictures(k).Location = New Point(6 + 120 + 44 * (k + 1), 4)
            pictures(k).Size = New Size(40, 40)
            pictures(k).BorderStyle = BorderStyle.Fixed3D
            tab.Controls.Add(pictures(k))
        Next
        tab.Controls.Add(ridergrid)
        tab.Controls.Add(teamgrid)
    End Sub

    ''' <summary>The headers of a grid's first and last columns, with the class columns between left blank.</summary>
    Function gridheaders(ByVal first() As String, ByVal classcolumns As Integer, ByVal last() As String) As String()
        Dim headers(UBound(first) + classcolumns + UBound(last) + 1) As String
        For x = 0 To UBound(headers)
            headers(x) = ""
        Next
        For x = 0 To UBound(first)
            headers(x) = first(x)
        Next
        For x = 0 To UBound(last)
            headers(UBound(first) + 1 + classcolumns + x) = last(x)
        Next
        Return headers
    End Function
End Module
