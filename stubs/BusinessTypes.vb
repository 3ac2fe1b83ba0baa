' Stand-ins for the business framework's smaller types that src/ names: the collections that a
' business object's shared constructor fills, its designer attribute, its broken rules and its
' event arguments.
Imports System.Collections.ObjectModel
Imports MicroFour.StrataFrame.Security

Namespace Business

    Public Class PropertyDescriptorDictionary
        Inherits Dictionary(Of String, FieldPropertyDescriptor)

        Public Sub New(ByVal capacity As Integer)
            MyBase.New(capacity)
        End Sub
    End Class

    Public Class BusinessLayerFieldEnumDictionary
        Inherits Dictionary(Of String, System.Enum)

        Public Sub New(ByVal capacity As Integer)
            MyBase.New(capacity)
        End Sub
    End Class

    Public Class RequiredFieldsCollection
        Inherits Collection(Of String)
    End Class

    Public Interface IBusinessParentRelationship
    End Interface

    <AttributeUsage(AttributeTargets.Property)> Public Class BusinessFieldDisplayInEditorAttribute
        Inherits Attribute
    End Class

    Public Class CheckRulesEventArgs
        Inherits EventArgs
    End Class

    Public Class BrokenRule
        Public ReadOnly FieldName As String
        Public ReadOnly Message As String

        Public Sub New(ByVal FieldName As String, ByVal Message As String)
            Me.FieldName = FieldName
            Me.Message = Message
        End Sub
    End Class

    Public MustInherit Class CheckFieldSecurityEventArgsBase
        Inherits EventArgs

        Public ReadOnly CustomField As String
        Public ReadOnly PermissionKey As String
        Public Permission As PermissionInfo

        Protected Sub New(ByVal CustomField As String, ByVal PermissionKey As String, ByVal Perm As PermissionInfo)
            Me.CustomField = CustomField
            Me.PermissionKey = PermissionKey
            Me.Permission = Perm
        End Sub
    End Class

    Public Class CheckFieldSecurityEventArgs(Of T)
        Inherits CheckFieldSecurityEventArgsBase

        Public ReadOnly Field As T

        Public Sub New(ByVal Field As System.Enum, ByVal CustomField As String, ByVal PermissionKey As String, ByVal Perm As PermissionInfo)
            MyBase.New(CustomField, PermissionKey, Perm)
            Me.Field = CType(CObj(Field), T)
        End Sub
    End Class

End Namespace
