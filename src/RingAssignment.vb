Public Class RingAssignment
    Public ringresult As DialogResult
End Class
