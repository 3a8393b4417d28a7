<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class randomclass
    Inherits System.Windows.Forms.Form
End Class
