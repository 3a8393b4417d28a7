Public Class RiderAvailable
End Class
