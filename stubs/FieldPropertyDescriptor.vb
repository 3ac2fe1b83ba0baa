' Stand-in for the business framework's FieldPropertyDescriptor: the base of a business object's
' field descriptors, which override GetValue, SetValue, PropertyType and ComponentType.
Imports System.ComponentModel

Namespace Business

    Public MustInherit Class FieldPropertyDescriptor
        Inherits PropertyDescriptor

        Public Sub New(ByVal FieldName As String)
            MyBase.New(FieldName, Nothing)
        End Sub

        Public Overrides ReadOnly Property IsReadOnly() As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overrides Function CanResetValue(ByVal component As Object) As Boolean
            Return False
        End Function

        Public Overrides Sub ResetValue(ByVal component As Object)
        End Sub

        Public Overrides Function ShouldSerializeValue(ByVal component As Object) As Boolean
            Return False
        End Function
    End Class

End Namespace
