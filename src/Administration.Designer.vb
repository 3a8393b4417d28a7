<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Administration
    Inherits System.Windows.Forms.Form
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
End Class
