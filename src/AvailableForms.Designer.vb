<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AvailableForms
    Inherits System.Windows.Forms.Form
End Class
