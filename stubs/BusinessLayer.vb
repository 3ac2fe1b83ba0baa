' Stand-in for the business framework's BusinessLayer base class, written from the calls that
' src/ makes on it: the records live in one DataTable built from CreateTableSchema and are filled
' through DataAccess.DataLayer.
Imports System.ComponentModel
Imports System.Runtime.Serialization
Imports MicroFour.StrataFrame.DataAccess
Imports MicroFour.StrataFrame.Security

Namespace Business

    <Serializable()> Public MustInherit Class BusinessLayer
        Inherits Component

        Private _CurrentDataTable As DataTable
        Private _CurrentRowIndex As Integer

        ''' <summary>Raised after the records are replaced, so that bound lists show the new ones.</summary>
        Friend Event CurrentDataTableRefilled()

        Public Event CheckRulesOnCurrentRow(ByVal e As CheckRulesEventArgs)
        Public Event SetDefaultValues()

        Public Sub New()
            _CurrentDataTable = New DataTable(TableName)
            _CurrentDataTable.Columns.AddRange(CreateTableSchema())
        End Sub

        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            Me.New()
        End Sub

#Region " Schema "
        Protected MustOverride ReadOnly Property AllFieldNames() As String
        Public MustOverride ReadOnly Property Database() As String
        Public MustOverride ReadOnly Property PrimaryKeyFields() As String()
        Public MustOverride ReadOnly Property TableName() As String
        Public MustOverride ReadOnly Property TableSchema() As String
        Protected MustOverride Function CreateTableSchema() As DataColumn()
        Public MustOverride ReadOnly Property AllFieldsList() As List(Of String)
        Public MustOverride ReadOnly Property FieldDbTypes() As Dictionary(Of String, DbType)
        Public MustOverride ReadOnly Property FieldEnums() As BusinessLayerFieldEnumDictionary
        Public MustOverride ReadOnly Property FieldLengths() As Dictionary(Of String, Integer)
        Public MustOverride ReadOnly Property FieldNativeDbTypes() As Dictionary(Of String, Integer)
        Public MustOverride ReadOnly Property FieldPermissionKeys() As Dictionary(Of String, String)
        Public MustOverride Function GetFieldEnumType() As Type
        Protected MustOverride ReadOnly Property PropertyDescriptors() As PropertyDescriptorDictionary
        Protected MustOverride ReadOnly Property AreCustomDescriptorsEvaluated() As Boolean

        Public Overridable Property RequiredFields() As New RequiredFieldsCollection()
        Public Overridable Property ParentRelationship() As IBusinessParentRelationship

        Protected Overridable Function GetCustomBindablePropertyDescriptors() As FieldPropertyDescriptor()
            Return New FieldPropertyDescriptor() {}
        End Function
#End Region

#Region " Records "
        ''' <summary>The current record: the first one after a fill.</summary>
        Public ReadOnly Property CurrentRow() As DataRow
            Get
                Return _CurrentDataTable.Rows(_CurrentRowIndex)
            End Get
        End Property

        Friend ReadOnly Property CurrentDataTable() As DataTable
            Get
                Return _CurrentDataTable
            End Get
        End Property

        ''' <summary>Makes this object read the record at index of source's records.</summary>
        Friend Sub ShareRecord(ByVal source As BusinessLayer, ByVal index As Integer)
            _CurrentDataTable = source._CurrentDataTable
            _CurrentRowIndex = index
        End Sub

        Protected Sub FillDataTable(ByVal sql As String)
            DataLayer.FillDataTable(_CurrentDataTable, Database, sql)
            _CurrentRowIndex = 0
            RaiseEvent CurrentDataTableRefilled()
        End Sub

        Friend Function GetBindablePropertyDescriptors() As PropertyDescriptorCollection
            Return New PropertyDescriptorCollection(New List(Of PropertyDescriptor)(PropertyDescriptors.Values).ToArray())
        End Function
#End Region

#Region " Rules and security "
        Protected Sub AddBrokenRule(ByVal Field As System.Enum, ByVal ErrorMessage As String)
        End Sub

        Protected Sub AddBrokenRule(ByVal FieldName As String, ByVal ErrorMessage As String)
        End Sub

        Protected Sub AddBrokenRuleByKey(ByVal Field As System.Enum, ByVal ErrorMessageKey As String)
        End Sub

        Protected Sub AddBrokenRuleByKey(ByVal FieldName As String, ByVal ErrorMessageKey As String)
        End Sub

        Protected MustOverride Function CreateNewFieldSecurityEventArgs(ByVal Field As System.Enum, ByVal CustomField As String, ByVal PermissionKey As String, ByVal Perm As PermissionInfo) As CheckFieldSecurityEventArgsBase
        Protected MustOverride Sub OnCheckFieldSecurity(ByVal e As CheckFieldSecurityEventArgsBase)
#End Region

    End Class

End Namespace
