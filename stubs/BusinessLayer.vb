' Stand-in for the business framework's BusinessLayer base class, written from the calls that
' src/ makes on it: the records live in one DataTable built from CreateTableSchema and are filled
' through DataAccess.DataLayer. Rule checks, new records, field security, custom descriptors and
' serialization run from its public calls: CheckRules, Add, GetFieldPermission, binding through a
' BusinessBindingSource, and BinaryFormatter.
Imports System.ComponentModel
Imports System.Runtime.Serialization
Imports MicroFour.StrataFrame.DataAccess
Imports MicroFour.StrataFrame.Security

Namespace Business

    <Serializable()> Public MustInherit Class BusinessLayer
        Inherits Component
        Implements ISerializable

        ''' <summary>The custom descriptors of each class, asked for once per class.</summary>
        Private Shared ReadOnly _CustomDescriptors As New Dictionary(Of Type, FieldPropertyDescriptor())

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
            _CurrentDataTable = CType(info.GetValue("CurrentDataTable", GetType(DataTable)), DataTable)
            _CurrentRowIndex = info.GetInt32("CurrentRowIndex")
        End Sub

        Public Overridable Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext) Implements ISerializable.GetObjectData
            info.AddValue("CurrentDataTable", _CurrentDataTable)
            info.AddValue("CurrentRowIndex", _CurrentRowIndex)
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

        ''' <summary>Makes a new current record and lets the object set its default values.</summary>
        Public Sub Add()
            _CurrentDataTable.Rows.Add(_CurrentDataTable.NewRow())
            _CurrentRowIndex = _CurrentDataTable.Rows.Count - 1
            RaiseEvent SetDefaultValues()
        End Sub

        ''' <summary>The field descriptors, then the custom ones of this class.</summary>
        Friend Function GetBindablePropertyDescriptors() As PropertyDescriptorCollection
            Dim descriptors As New List(Of PropertyDescriptor)(PropertyDescriptors.Values)
            SyncLock _CustomDescriptors
                If Not AreCustomDescriptorsEvaluated Then _CustomDescriptors(Me.GetType()) = GetCustomBindablePropertyDescriptors()
                If _CustomDescriptors.ContainsKey(Me.GetType()) Then descriptors.AddRange(_CustomDescriptors(Me.GetType()))
            End SyncLock
            Return New PropertyDescriptorCollection(descriptors.ToArray())
        End Function
#End Region

#Region " Rules and security "
        ''' <summary>The rules that the last rule check found broken.</summary>
        Public ReadOnly Property BrokenRules() As New List(Of BrokenRule)

        ''' <summary>Checks the rules on the current record; True when it broke none.</summary>
        Public Function CheckRules() As Boolean
            BrokenRules.Clear()
            RaiseEvent CheckRulesOnCurrentRow(New CheckRulesEventArgs())
            Return BrokenRules.Count = 0
        End Function

        Protected Sub AddBrokenRule(ByVal Field As System.Enum, ByVal ErrorMessage As String)
            AddBrokenRule(Field.ToString(), ErrorMessage)
        End Sub

        Protected Sub AddBrokenRule(ByVal FieldName As String, ByVal ErrorMessage As String)
            BrokenRules.Add(New BrokenRule(FieldName, ErrorMessage))
        End Sub

        Protected Sub AddBrokenRuleByKey(ByVal Field As System.Enum, ByVal ErrorMessageKey As String)
            AddBrokenRuleByKey(Field.ToString(), ErrorMessageKey)
        End Sub

        ''' <summary>No localized text store exists here, so the key stands as the message.</summary>
        Protected Sub AddBrokenRuleByKey(ByVal FieldName As String, ByVal ErrorMessageKey As String)
            AddBrokenRule(FieldName, ErrorMessageKey)
        End Sub

        ''' <summary>
        ''' The permission on a column, by its field enum, or on a custom field (a field that is not a
        ''' column) by its name and permission key. A column's key comes from FieldPermissionKeys; a
        ''' field with no key is granted without asking the handlers.
        ''' </summary>
        Public Function GetFieldPermission(ByVal Field As System.Enum, Optional ByVal CustomField As String = "", Optional ByVal PermissionKey As String = "") As PermissionInfo
            If AllFieldsList.Contains(Field.ToString()) Then FieldPermissionKeys.TryGetValue(Field.ToString(), PermissionKey)
            If String.IsNullOrEmpty(PermissionKey) Then Return New PermissionInfo()
            Dim e As CheckFieldSecurityEventArgsBase = CreateNewFieldSecurityEventArgs(Field, CustomField, PermissionKey, New PermissionInfo())
            OnCheckFieldSecurity(e)
            Return e.Permission
        End Function

        Protected MustOverride Function CreateNewFieldSecurityEventArgs(ByVal Field As System.Enum, ByVal CustomField As String, ByVal PermissionKey As String, ByVal Perm As PermissionInfo) As CheckFieldSecurityEventArgsBase
        Protected MustOverride Sub OnCheckFieldSecurity(ByVal e As CheckFieldSecurityEventArgsBase)
#End Region

    End Class

End Namespace
