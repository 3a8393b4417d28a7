Imports System.Reflection

''' <summary>Drives the program's screens from a test, under the display the run provides.</summary>
Public Module Screens
    ''' <summary>
    ''' Runs an action on the next shown form of the given class, from a timer on the test's thread,
    ''' so a test can work a modal screen or answer a message box while the code waits on it.
    ''' </summary>
    Public Sub OnNextForm(ByVal classname As String, ByVal action As Action(Of Form))
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each shown As Form In Application.OpenForms
                                       If shown.GetType().Name = classname AndAlso shown.Visible Then
                                           timer.Stop()
                                           action(shown)
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>Answers the next message box with the button of that text, keeping its message.</summary>
    Public Sub Answer(ByVal button As String, Optional ByVal messages As List(Of String) = Nothing)
        OnNextForm("MessageBoxForm", Sub(box)
                                         messages?.Add(AllText(box))
                                         Press(box, button)
                                     End Sub)
    End Sub

    ''' <summary>Clicks the button of that text anywhere on a form.</summary>
    Public Function Press(ByVal parent As Control, ByVal button As String) As Boolean
        For Each control As Control In parent.Controls
            If TypeOf control Is Button AndAlso control.Text.Replace("&", "") = button Then
                CType(control, Button).PerformClick()
                Return True
            End If
            If Press(control, button) Then Return True
        Next
        Return False
    End Function

    Private Function AllText(ByVal box As Control) As String
        Dim text = box.Text
        For Each control As Control In box.Controls
            text &= " " & AllText(control)
        Next
        Dim message = box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        If message IsNot Nothing Then text &= " " & message.GetValue(box)
        Return text
    End Function

    ''' <summary>Calls a form's event handler, as a click on its control would.</summary>
    Public Sub Raise(ByVal screen As Form, ByVal handler As String, ByVal e As EventArgs)
        screen.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance) _
            .Invoke(screen, New Object() {screen, e})
    End Sub

    ''' <summary>Clicks a grid cell: selects its row and raises the grid's CellClick handler.</summary>
    Public Sub ClickCell(ByVal screen As Form, ByVal grid As DataGridView, ByVal handler As String, ByVal row As Integer, ByVal column As Integer)
        grid.ClearSelection()
        grid.Rows(row).Selected = True
        grid.CurrentCell = grid.Rows(row).Cells(column)
        Raise(screen, handler, New DataGridViewCellEventArgs(column, row))
    End Sub
End Module
