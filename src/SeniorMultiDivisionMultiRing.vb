' Declares a Windows form's grid columns, which WithEvents lets handlers attach to, plus arrays
' and current-selection fields for per-form state; two Shared fields hold one value for all
' instances.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SeniorMultiDivisionMultiRing
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Partner As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column35 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column31 As System.Windows.Forms.DataGridViewTextBoxColumn

    Public teamringassignment() As Districtglobals.teamring
    Public teamallriders() As Districtglobals.meetrider
    ''' <summary>
    ''' Created with each form instance, so every form gets its own sclassglobals object rather than
    ''' sharing one.
    ''' </summary>
    Public sglobals As New sclassglobals
    Dim currentteam() As Districtglobals.team
    Dim currentrider As String
    Dim currentrow As Integer
    Dim currentriderteam As String
    ''' <summary>
    ''' Shared, so each open copy of this form reads and overwrites the same value as the others.
    ''' </summary>
    Public Shared tabcontrolselected As TabPage
    Public Shared currentring As String

End Class
