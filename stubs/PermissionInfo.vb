' Stand-in for the framework's sign-in and permission store: the permission on one field.
Namespace Security

    Public Class PermissionInfo
    End Class

End Namespace
