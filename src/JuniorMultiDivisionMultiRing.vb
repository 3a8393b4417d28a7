' Declares this form's fields: grid columns that raise events, private per-instance rider state,
' tab and ring selections shared by every instance, and unsized arrays of team ring assignments
' and meet riders.
Imports System.Data.SqlServerCe
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class JuniorMultiDivisionMultiRing
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these columns are declared WithEvents, handlers in the form can attach to them
    ''' through Handles clauses.
    ''' </summary>
    Friend WithEvents DataGridViewButtonColumn162 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewButtonColumn163 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewButtonColumn164 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewButtonColumn165 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewButtonColumn166 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewButtonColumn167 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewButtonColumn168 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewButtonColumn169 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewTextBoxColumn22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column40 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column29 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column34 As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Dim at class level makes these Private to each form instance, so two open copies of the form
    ''' keep separate values.
    ''' </summary>
    Dim currentrider As String
    Dim currentrow As Integer
    Dim currentriderteam As String
    ''' <summary>
    ''' As Shared members, these hold a single value across all instances and can be read without a
    ''' form reference.
    ''' </summary>
    Public Shared tabcontrolselected As TabPage
    Public Shared currentring As String
    ''' <summary>
    ''' Both arrays are declared without bounds, so they stay Nothing until assigned or sized with
    ''' ReDim.
    ''' </summary>
    Public teamringassignment() As Districtglobals.teamring
    Public teamallriders() As Districtglobals.meetrider
    ''' <summary>
    ''' The junior grid's column indexes, which PartnerlstwasSelected reads.
    ''' </summary>
    Public jglobals As New jclassglobals
End Class
