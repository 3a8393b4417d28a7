Public Class Administration
    Public Shared btntype As String
    Public Shared horserecord As String
End Class
