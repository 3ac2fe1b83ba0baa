' Report variant of the customer business object that takes its custom bindable descriptors from
' the base class and uses one shared flag for all instances to report whether they were already
' evaluated.
Imports MicroFour.StrataFrame.Business

Public Class CustomersReportBO
    Inherits CustomersBO

    Protected Overrides ReadOnly Property AreCustomDescriptorsEvaluated() As Boolean
        Get
            ' The first read returns False and sets the shared flag, so later reads from any
            ' instance return True.
            Dim wasEvaluated As Boolean = _AreCustomDescriptorsEvaluated
            _AreCustomDescriptorsEvaluated = True
            Return wasEvaluated
        End Get
    End Property

    Private Shared _AreCustomDescriptorsEvaluated As Boolean = False

    Protected Overrides Function GetCustomBindablePropertyDescriptors() As MicroFour.StrataFrame.Business.FieldPropertyDescriptor()
        Dim fieldDescriptors As New List(Of FieldPropertyDescriptor)

        ' If the base throws, the list stays empty and an empty array is returned.
        Try
            fieldDescriptors.AddRange(MyBase.GetCustomBindablePropertyDescriptors())

        Catch ex As Exception


        End Try

        Return fieldDescriptors.ToArray
    End Function
End Class
