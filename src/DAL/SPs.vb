' An empty class in the DAL namespace that declares no members.
Namespace DAL
    Public Class SPs
    End Class
End Namespace
