' Stand-in for the framework's sign-in and permission store: the permission on one field, granted
' until a field security handler denies it.
Namespace Security

    Public Class PermissionInfo
        Public Property Granted As Boolean = True
    End Class

End Namespace
