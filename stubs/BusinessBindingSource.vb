' Stand-in for the business framework's BusinessBindingSource: a component that lists each record
' of its BusinessObject as one T reading that record, with the object's field descriptors as the
' list's properties.
Imports System.ComponentModel

Namespace Business

    Public Class BusinessBindingSource(Of T As {BusinessLayer, New})
        Inherits Component
        Implements IListSource

        Private WithEvents _BusinessObject As BusinessLayer
        Private ReadOnly _List As New BusinessBindingList(Me)

        Public Property BusinessObject() As T
            Get
                Return CType(_BusinessObject, T)
            End Get
            Set(ByVal value As T)
                _BusinessObject = value
                RefreshList()
            End Set
        End Property

        Private Sub RefreshList() Handles _BusinessObject.CurrentDataTableRefilled
            _List.RaiseListChangedEvents = False
            _List.Clear()
            If _BusinessObject IsNot Nothing Then
                For index As Integer = 0 To _BusinessObject.CurrentDataTable.Rows.Count - 1
                    Dim item As New T()
                    item.ShareRecord(_BusinessObject, index)
                    _List.Add(item)
                Next
            End If
            _List.RaiseListChangedEvents = True
            _List.ResetBindings()
        End Sub

        Public ReadOnly Property ContainsListCollection() As Boolean Implements IListSource.ContainsListCollection
            Get
                Return False
            End Get
        End Property

        Public Function GetList() As IList Implements IListSource.GetList
            Return _List
        End Function

        Private Class BusinessBindingList
            Inherits BindingList(Of T)
            Implements ITypedList

            Private ReadOnly _Owner As BusinessBindingSource(Of T)

            Public Sub New(ByVal owner As BusinessBindingSource(Of T))
                _Owner = owner
                Me.AllowNew = False
            End Sub

            Public Function GetItemProperties(ByVal listAccessors() As PropertyDescriptor) As PropertyDescriptorCollection Implements ITypedList.GetItemProperties
                Return If(_Owner._BusinessObject, New T()).GetBindablePropertyDescriptors()
            End Function

            Public Function GetListName(ByVal listAccessors() As PropertyDescriptor) As String Implements ITypedList.GetListName
                Return GetType(T).Name
            End Function
        End Class

    End Class

End Namespace
