Public Class randomclass
End Class
