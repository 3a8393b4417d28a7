<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RiderAvailable
    Inherits System.Windows.Forms.Form
End Class
