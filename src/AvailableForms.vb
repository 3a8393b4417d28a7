Public Class AvailableForms
End Class
