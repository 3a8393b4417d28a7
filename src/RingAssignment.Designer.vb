<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RingAssignment
    Inherits System.Windows.Forms.Form
End Class
