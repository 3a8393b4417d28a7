<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Addmeetrider
    Inherits System.Windows.Forms.Form
End Class
