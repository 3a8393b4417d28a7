Public Class RiderNumberAssignment
End Class
