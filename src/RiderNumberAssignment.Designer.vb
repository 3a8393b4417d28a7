<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RiderNumberAssignment
    Inherits System.Windows.Forms.Form
End Class
