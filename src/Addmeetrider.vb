Public Class Addmeetrider
End Class
