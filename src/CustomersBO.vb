' Maps the Customers table's twenty columns onto a business object built on the StrataFrame
' business layer, giving typed properties that read and write the base class's current row. A
' shared constructor runs once and builds the lookups every instance returns: property
' descriptors, the ordered field list, generic and SQL Server column types, lengths, the
' field-enum map and an empty permission-key map. The schema string, the DataColumn array, the
' field enum, the descriptor classes and the shared lookups all list the same columns in the same
' order, so a column change must be made in every one of them. Each constructor ends by calling
' AddHandlers, which subscribes the rule-check and default-value hooks, and FillTop100 is the only
' query the class issues itself.
Imports System
Imports System.Collections
Imports System.Collections.Generic
Imports System.Diagnostics
Imports System.Data
Imports System.Data.Common
Imports System.ComponentModel

Imports MicroFour.StrataFrame
Imports MicroFour.StrataFrame.Business
Imports MicroFour.StrataFrame.DataAccess
Imports MicroFour.StrataFrame.Resources
Imports MicroFour.StrataFrame.Security
Imports MicroFour.StrataFrame.UI.Windows.Forms

''' <summary>Base class for the CustomersBO business class.</summary>
<System.Serializable()> Public Class CustomersBO
	Inherits MicroFour.StrataFrame.Business.BusinessLayer


	''' <summary>
	''' Holds designer-created child components; only Dispose uses it, and it stays Nothing unless
	''' something assigns it.
	''' </summary>
	Private components As System.ComponentModel.IContainer

	' NOTE: The following procedure is required by the Component Designer
	' It can be modified using the Component Designer.  Do not modify it
	' using the code editor.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		' Child components are released only on an explicit Dispose call (disposing = True), not
		' from a finalizer path, where other managed objects may already be gone.
		If disposing Then
			' The Nothing check matters because InitializeComponent is empty and never creates the
			' container, so components is usually Nothing here.
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		' The base call runs on both paths so the base layer's own cleanup is never skipped.
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Component Designer
	<System.Diagnostics.DebuggerNonUserCode()> _
	Private Sub InitializeComponent()
	End Sub


#Region " Attribute Overrides "

	''' <summary>
	''' The override only changes attributes: the property is hidden from the property grid and from
	''' designer code generation, while get and set still go straight to the base value.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public Overrides Property RequiredFields() As RequiredFieldsCollection
		Get
			Return MyBase.RequiredFields
		End Get
		Set(ByVal Value As RequiredFieldsCollection)
			MyBase.RequiredFields = Value
		End Set
	End Property

	''' <summary>
	''' Same pass-through as RequiredFields; only the attributes differ, keeping the parent
	''' relationship out of the designer and its generated code.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public Overrides Property ParentRelationship() As IBusinessParentRelationship
		Get
			Return MyBase.ParentRelationship
		End Get
		Set(ByVal Value As IBusinessParentRelationship)
			MyBase.ParentRelationship = Value
		End Set
	End Property
#End Region


	'90397D33-435F-433e-A01F-ECED22F8CB65
#Region " Schema "
	''' <summary>
	''' Bracketed, comma-separated list of all twenty columns, in the same order as
	''' CreateTableSchema and the field enum; a column added to one of them and not the others
	''' leaves the lists out of step.
	''' </summary>
	Protected Overrides ReadOnly Property AllFieldNames() As String
		Get
			Return "[cust_pk],[cust_Company],[cust_Prefix],[cust_FirstName],[cust_MiddleName],[cust_LastName]," & _
			"[cust_Suffix],[cust_Address1],[cust_Address2],[cust_City],[cust_State],[cust_Postal]," & _
			"[cust_Country],[cust_Email],[cust_PhoneDay],[cust_PhoneDayType],[cust_PhoneNight]," & _
			"[cust_PhoneNightType],[cust_Created],[cust_Version]"

		End Get
	End Property

	''' <summary>
	''' Fixed database identifier handed to the base class; together with TableSchema and TableName
	''' it names the one table this object maps.
	''' </summary>
	Public Overrides ReadOnly Property Database() As String
		Get
			Return "StrataFrameSample"
		End Get
	End Property

	''' <summary>
	''' Returns the shared array itself rather than a copy, so every instance sees the same
	''' single-column key, and changing an element through this property changes it for all
	''' instances.
	''' </summary>
	Public Overrides ReadOnly Property PrimaryKeyFields() As String()
		Get
			Return _PrimaryKeyFields
		End Get
	End Property
	''' <summary>
	''' Single-column key; cust_pk is also index 0 in CreateTableSchema and the first enum member.
	''' </summary>
	Private Shared _PrimaryKeyFields As String() = New String() {"cust_pk"}

	''' <summary>
	''' With TableSchema this gives dbo.Customers, the same table that FillTop100 queries by name.
	''' </summary>
	Public Overrides ReadOnly Property TableName() As String
		Get
			Return "Customers"
		End Get
	End Property

	Public Overrides ReadOnly Property TableSchema() As String
		Get
			Return "dbo"
		End Get
	End Property

	''' <summary>
	''' Builds the in-memory column set for the table; the array index of each column equals the
	''' ordinal of its CustomersBOFieldNames member, e.g. index 15 is cust_PhoneDayType and the enum
	''' value 15.
	''' </summary>
	Protected Overrides Function CreateTableSchema() As DataColumn()
		' VB array bounds are inclusive, so (19) allocates twenty slots, indexes 0 through 19, one
		' per column.
		Dim tempColumns(19) As DataColumn
		' The key and the two phone-type columns and the version are Int32; their typed properties
		' below cast to Int32 to match.
		tempColumns(0) = New DataColumn("cust_pk", GetType(Int32))
		tempColumns(1) = New DataColumn("cust_Company", GetType(String))
		tempColumns(2) = New DataColumn("cust_Prefix", GetType(String))
		tempColumns(3) = New DataColumn("cust_FirstName", GetType(String))
		tempColumns(4) = New DataColumn("cust_MiddleName", GetType(String))
		tempColumns(5) = New DataColumn("cust_LastName", GetType(String))
		tempColumns(6) = New DataColumn("cust_Suffix", GetType(String))
		tempColumns(7) = New DataColumn("cust_Address1", GetType(String))
		tempColumns(8) = New DataColumn("cust_Address2", GetType(String))
		tempColumns(9) = New DataColumn("cust_City", GetType(String))
		tempColumns(10) = New DataColumn("cust_State", GetType(String))
		tempColumns(11) = New DataColumn("cust_Postal", GetType(String))
		tempColumns(12) = New DataColumn("cust_Country", GetType(String))
		tempColumns(13) = New DataColumn("cust_Email", GetType(String))
		tempColumns(14) = New DataColumn("cust_PhoneDay", GetType(String))
		tempColumns(15) = New DataColumn("cust_PhoneDayType", GetType(Int32))
		tempColumns(16) = New DataColumn("cust_PhoneNight", GetType(String))
		tempColumns(17) = New DataColumn("cust_PhoneNightType", GetType(Int32))
		' The only DateTime column; cust_Created's property and descriptor use DateTime to match
		' this type.
		tempColumns(18) = New DataColumn("cust_Created", GetType(DateTime))
		tempColumns(19) = New DataColumn("cust_Version", GetType(Int32))
		' The whole array goes back to the base layer, which builds its table from these columns.
		Return tempColumns
	End Function
#End Region

#Region " Convenience Methods "
	''' <summary>
	''' The field goes to the base overload that takes a field enum rather than a name.
	''' </summary>
	Protected Overloads Sub AddBrokenRule(ByVal Field As CustomersBOFieldNames, ByVal ErrorMessage As String)
		' Lets rule code pass an enum member such as CustomersBOFieldNames.cust_Email instead of a
		' string, so a misspelled field name cannot compile.
		MyBase.AddBrokenRule(Field, ErrorMessage)
	End Sub

	''' <summary>
	''' String form of the same call, for names outside the enum; the text is passed to the base
	''' unchanged, with no check that a column by that name exists.
	''' </summary>
	Protected Overloads Sub AddBrokenRule(ByVal FieldName As String, ByVal ErrorMessage As String)
		MyBase.AddBrokenRule(FieldName, ErrorMessage)
	End Sub

	''' <summary>
	''' Passes a message key rather than message text, with the field given as an enum member.
	''' </summary>
	Protected Overloads Sub AddBrokenRuleByKey(ByVal Field As CustomersBOFieldNames, ByVal ErrorMessageKey As String)
		MyBase.AddBrokenRuleByKey(Field, ErrorMessageKey)
	End Sub

	''' <summary>
	''' String-field form of the key-based overload, passed through to the base unchanged.
	''' </summary>
	Protected Overloads Sub AddBrokenRuleByKey(ByVal FieldName As String, ByVal ErrorMessageKey As String)
		MyBase.AddBrokenRuleByKey(FieldName, ErrorMessageKey)
	End Sub
#End Region

#Region " ISecureBusinessComponent "

#Region " Custom Field "
	''' <summary>
	''' Factory the base layer calls when it builds field-security arguments; creating the generic
	''' CheckFieldSecurityEventArgs typed to this class's enum is what makes the cast in
	''' OnCheckFieldSecurity succeed.
	''' </summary>
	Protected Overrides Function CreateNewFieldSecurityEventArgs(ByVal Field As System.Enum, ByVal CustomField As String, ByVal PermissionKey As String, ByVal Perm As PermissionInfo) As CheckFieldSecurityEventArgsBase
		' All four inputs are forwarded unchanged; only the concrete type of the arguments object
		' is chosen here.
		Return New CheckFieldSecurityEventArgs(Of CustomersBOFieldNames)(Field, CustomField, PermissionKey, Perm)
	End Function

	''' <summary>
	''' Typed event, so subscribers receive arguments whose field is a CustomersBOFieldNames member
	''' rather than a bare System.Enum.
	''' </summary>
	Public Event CheckFieldSecurity(ByVal sender As Object, ByVal e As MicroFour.StrataFrame.Business.CheckFieldSecurityEventArgs(Of CustomersBOFieldNames))

	''' <summary>
	''' Raises the typed event for each security check the base layer routes here.
	''' </summary>
	Protected Overrides Sub OnCheckFieldSecurity(ByVal e As CheckFieldSecurityEventArgsBase)
		' DirectCast requires e to be the generic type created in CreateNewFieldSecurityEventArgs;
		' an arguments object of any other type would throw InvalidCastException instead of
		' reaching subscribers.
		RaiseEvent CheckFieldSecurity(Me, DirectCast(e, CheckFieldSecurityEventArgs(Of CustomersBOFieldNames)))
	End Sub


#End Region

#End Region

#Region " Shared Fields "

	''' <summary>
	''' Returns the shared list built in the shared constructor; every instance returns the same
	''' list object, so adding to or removing from it affects all instances.
	''' </summary>
	Public Overrides ReadOnly Property AllFieldsList() As System.Collections.Generic.List(Of String)
		Get
			Return _AllFieldsList
		End Get
	End Property
	''' <summary>
	''' Filled once with the twenty column names in schema order.
	''' </summary>
	Private Shared _AllFieldsList As List(Of String)

	''' <summary>
	''' Generic ADO.NET types per column; Unicode text columns are DbType.String and the non-Unicode
	''' ones are AnsiString, matching NVarChar and VarChar in FieldNativeDbTypes.
	''' </summary>
	Public Overrides ReadOnly Property FieldDbTypes() As System.Collections.Generic.Dictionary(Of String, System.Data.DbType)
		Get
			Return _FieldDbTypes
		End Get
	End Property
	''' <summary>
	''' Shared map keyed by column name; set once in the shared constructor.
	''' </summary>
	Private Shared _FieldDbTypes As Dictionary(Of String, DbType)

	''' <summary>
	''' Maps each column name to its enum member, plus the extra CUSTOM_FIELD entry, so it holds 21
	''' entries where the other maps hold 20.
	''' </summary>
	Public Overrides ReadOnly Property FieldEnums() As BusinessLayerFieldEnumDictionary
		Get
			Return _FieldEnums
		End Get
	End Property
	''' <summary>
	''' Shared across instances like the other lookup maps.
	''' </summary>
	Private Shared _FieldEnums As BusinessLayerFieldEnumDictionary

	''' <summary>
	''' Maximum text length per column; non-text columns carry 0, e.g. cust_pk and cust_Created.
	''' </summary>
	Public Overrides ReadOnly Property FieldLengths() As System.Collections.Generic.Dictionary(Of String, Integer)
		Get
			Return _FieldLengths
		End Get
	End Property
	''' <summary>
	''' Shared map of lengths, filled in the shared constructor.
	''' </summary>
	Private Shared _FieldLengths As Dictionary(Of String, Integer)

	''' <summary>
	''' SqlDbType values stored as plain Integers, one per column, so the key type is Int32 rather
	''' than the enum.
	''' </summary>
	Public Overrides ReadOnly Property FieldNativeDbTypes() As System.Collections.Generic.Dictionary(Of String, Integer)
		Get
			Return _FieldNativeDbTypes
		End Get
	End Property
	''' <summary>
	''' Shared across instances; filled in the shared constructor.
	''' </summary>
	Private Shared _FieldNativeDbTypes As Dictionary(Of String, Integer)

	''' <summary>
	''' Column-name to permission-key map used in field security.
	''' </summary>
	Public Overrides ReadOnly Property FieldPermissionKeys() As System.Collections.Generic.Dictionary(Of String, String)
		Get
			Return _FieldPermissionKeys
		End Get
	End Property
	''' <summary>
	''' The shared constructor creates this map but adds no entries to it.
	''' </summary>
	Private Shared _FieldPermissionKeys As Dictionary(Of String, String)

#End Region

#Region " Fields "
	'AF96D82C-1172-405f-BBDA-144F13B8DA5E
	'''<summary>Property mapping to the Current Row's element cust_pk.</summary>
	<Description("cust_pk"), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(False), BusinessFieldDisplayInEditor()> _
	Public Property cust_pk() As Int32
		Get
			' Reads the column from the base class's current row; if the stored value is DBNull,
			' the CType conversion throws InvalidCastException instead of returning 0.
			Return CType(Me.CurrentRow("cust_pk"), Int32)
		End Get
		Set(ByVal Value As Int32)
			' Writes into the current row's column, so the change stays in the in-memory table
			' until the base layer saves it.
			Me.CurrentRow("cust_pk") = Value
		End Set
	End Property
	'020A27BD-4ADF-4626-90FB-550AA46DC42B
	'''<summary>Property mapping to the Current Row's element cust_Company.</summary>
	<Description("cust_Company"), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(False), BusinessFieldDisplayInEditor()> _
	Public Property cust_Company() As String
		Get
			' String columns convert the same way, so a DBNull in cust_Company throws on read
			' rather than giving Nothing or an empty string.
			Return CType(Me.CurrentRow("cust_Company"), String)
		End Get
		Set(ByVal Value As String)
			' Assigning Nothing stores a null reference in the row; the row's column type stays
			' String.
			Me.CurrentRow("cust_Company") = Value
		End Set
	End Property
	'A5E117E4-C9F4-473e-9A59-4A2E68FA2D08
	'''<summary>Property mapping to the Current Row's element cust_Prefix.</summary>
	<Description("cust_Prefix"), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(False), BusinessFieldDisplayInEditor()> _
	Public Property cust_Prefix() As String
		Get
			Return CType(Me.CurrentRow("cust_Prefix"), String)
		End Get
		Set(ByVal Value As String)
			Me.CurrentRow("cust_Prefix") = Value
		End Set
	End Property
	'F3762293-B600-4b47-91CF-5979EF1E3FAB
	'''<summary>Property mapping to the Current Row's element cust_FirstName.</summary>
	<Description("cust_FirstName"), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(False), BusinessFieldDisplayInEditor()> _
	Public Property cust_FirstName() As String
		Get
			' Same read path as the other text properties: column by name on the current row, then
			' a CType to String.
			Return CType(Me.CurrentRow("cust_FirstName"), String)
		End Get
		Set(ByVal Value As String)
			Me.CurrentRow("cust_FirstName") = Value
		End Set
	End Property
	'708682C9-5F66-4b0a-A0AB-24CFB3584E4B
	'''<summary>Property mapping to the Current Row's element cust_MiddleName.</summary>
	<Description("cust_MiddleName"), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(False), BusinessFieldDisplayInEditor()> _
	Public Property cust_MiddleName() As String
		Get
			Return CType(Me.CurrentRow("cust_MiddleName"), String)
		End Get
		Set(ByVal Value As String)
			Me.CurrentRow("cust_MiddleName") = Value
		End Set
	End Property
	'E28BE55C-3527-453c-96FD-5158754E4F30
	'''<summary>Property mapping to the Current Row's element cust_LastName.</summary>
	<Description("cust_LastName"), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(False), BusinessFieldDisplayInEditor()> _
	Public Property cust_LastName() As String
		Get
			Return CType(Me.CurrentRow("cust_LastName"), String)
		End Get
		Set(ByVal Value As String)
			Me.CurrentRow("cust_LastName") = Value
		End Set
	End Property
	'2577F954-4369-4d1e-BFA9-E257BB2FA3E7
	'''<summary>Property mapping to the Current Row's element cust_Suffix.</summary>
	<Description("cust_Suffix"), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(False), BusinessFieldDisplayInEditor()> _
	Public Property cust_Suffix() As String
		Get
			Return CType(Me.CurrentRow("cust_Suffix"), String)
		End Get
		Set(ByVal Value As String)
			Me.CurrentRow("cust_Suffix") = Value
		End Set
	End Property
	'B8DAD0BD-58D3-4d64-B0EB-D8829CC2B504
	'''<summary>Property mapping to the Current Row's element cust_Address1.</summary>
	<Description("cust_Address1"), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(False), BusinessFieldDisplayInEditor()> _
	Public Property cust_Address1() As String
		Get
			' First of two address lines, each with a length of 150 in FieldLengths.
			Return CType(Me.CurrentRow("cust_Address1"), String)
		End Get
		Set(ByVal Value As String)
			Me.CurrentRow("cust_Address1") = Value
		End Set
	End Property
	'088E6D09-BD60-4043-B12F-E5DCFD8C8F75
	'''<summary>Property mapping to the Current Row's element cust_Address2.</summary>
	<Description("cust_Address2"), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(False), BusinessFieldDisplayInEditor()> _
	Public Property cust_Address2() As String
		Get
			Return CType(Me.CurrentRow("cust_Address2"), String)
		End Get
		Set(ByVal Value As String)
			Me.CurrentRow("cust_Address2") = Value
		End Set
	End Property
	'BD6F3C46-EBEF-4d0b-BFD6-EE2B6EA6CB27
	'''<summary>Property mapping to the Current Row's element cust_City.</summary>
	<Description("cust_City"), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(False), BusinessFieldDisplayInEditor()> _
	Public Property cust_City() As String
		Get
			Return CType(Me.CurrentRow("cust_City"), String)
		End Get
		Set(ByVal Value As String)
			Me.CurrentRow("cust_City") = Value
		End Set
	End Property
	'4664B68C-4475-4126-9B5D-2B50BF37CF9C
	'''<summary>Property mapping to the Current Row's element cust_State.</summary>
	<Description("cust_State"), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(False), BusinessFieldDisplayInEditor()> _
	Public Property cust_State() As String
		Get
			' Up to 128 characters according to FieldLengths, more than the 60 allowed for
			' cust_City.
			Return CType(Me.CurrentRow("cust_State"), String)
		End Get
		Set(ByVal Value As String)
			Me.CurrentRow("cust_State") = Value
		End Set
	End Property
	'8053C2A3-7C21-4838-BA3F-984270FB4BA3
	'''<summary>Property mapping to the Current Row's element cust_Postal.</summary>
	<Description("cust_Postal"), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(False), BusinessFieldDisplayInEditor()> _
	Public Property cust_Postal() As String
		Get
			' Stored as a non-Unicode VarChar column, unlike the address fields, per
			' FieldNativeDbTypes.
			Return CType(Me.CurrentRow("cust_Postal"), String)
		End Get
		Set(ByVal Value As String)
			Me.CurrentRow("cust_Postal") = Value
		End Set
	End Property
	'8F31421C-7DD4-449c-BA80-7EE7CBA2595B
	'''<summary>Property mapping to the Current Row's element cust_Country.</summary>
	<Description("cust_Country"), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(False), BusinessFieldDisplayInEditor()> _
	Public Property cust_Country() As String
		Get
			Return CType(Me.CurrentRow("cust_Country"), String)
		End Get
		Set(ByVal Value As String)
			Me.CurrentRow("cust_Country") = Value
		End Set
	End Property
	'A4BAB38A-22A2-4c62-A0AE-3ACB1B8179A0
	'''<summary>Property mapping to the Current Row's element cust_Email.</summary>
	<Description("cust_Email"), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(False), BusinessFieldDisplayInEditor()> _
	Public Property cust_Email() As String
		Get
			' Another VarChar column, limited to 100 characters in FieldLengths.
			Return CType(Me.CurrentRow("cust_Email"), String)
		End Get
		Set(ByVal Value As String)
			Me.CurrentRow("cust_Email") = Value
		End Set
	End Property
	'B298EC3A-C3DD-4d4e-8D71-65CC3588C82C
	'''<summary>Property mapping to the Current Row's element cust_PhoneDay.</summary>
	<Description("cust_PhoneDay"), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(False), BusinessFieldDisplayInEditor()> _
	Public Property cust_PhoneDay() As String
		Get
			Return CType(Me.CurrentRow("cust_PhoneDay"), String)
		End Get
		Set(ByVal Value As String)
			Me.CurrentRow("cust_PhoneDay") = Value
		End Set
	End Property
	'DE2956A1-36F0-4d04-A714-07C927B94D8C
	'''<summary>Property mapping to the Current Row's element cust_PhoneDayType.</summary>
	<Description("cust_PhoneDayType"), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(False), BusinessFieldDisplayInEditor()> _
	Public Property cust_PhoneDayType() As Int32
		Get
			' The value is a plain Int32 with no enum or range check here; any integer can be
			' written back.
			Return CType(Me.CurrentRow("cust_PhoneDayType"), Int32)
		End Get
		Set(ByVal Value As Int32)
			Me.CurrentRow("cust_PhoneDayType") = Value
		End Set
	End Property
	'391F85EE-FECC-40ba-9577-953CEAA91A4E
	'''<summary>Property mapping to the Current Row's element cust_PhoneNight.</summary>
	<Description("cust_PhoneNight"), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(False), BusinessFieldDisplayInEditor()> _
	Public Property cust_PhoneNight() As String
		Get
			Return CType(Me.CurrentRow("cust_PhoneNight"), String)
		End Get
		Set(ByVal Value As String)
			Me.CurrentRow("cust_PhoneNight") = Value
		End Set
	End Property
	'3367B24E-C315-4e54-8EA0-71591890C7E6
	'''<summary>Property mapping to the Current Row's element cust_PhoneNightType.</summary>
	<Description("cust_PhoneNightType"), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(False), BusinessFieldDisplayInEditor()> _
	Public Property cust_PhoneNightType() As Int32
		Get
			' Read and written the same way as cust_PhoneDayType, as an unchecked Int32.
			Return CType(Me.CurrentRow("cust_PhoneNightType"), Int32)
		End Get
		Set(ByVal Value As Int32)
			Me.CurrentRow("cust_PhoneNightType") = Value
		End Set
	End Property
	'C49FB8B2-6D90-41fb-8BD3-ACB2AECC6EC3
	'''<summary>Property mapping to the Current Row's element cust_Created.</summary>
	<Description("cust_Created"), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(False), BusinessFieldDisplayInEditor()> _
	Public Property cust_Created() As DateTime
		Get
			' Conversion to DateTime; a DBNull value in the row throws on read like the other
			' columns.
			Return CType(Me.CurrentRow("cust_Created"), DateTime)
		End Get
		Set(ByVal Value As DateTime)
			Me.CurrentRow("cust_Created") = Value
		End Set
	End Property
	'8E972440-45AB-4d9b-9261-8AD45CDD5908
	'''<summary>Property mapping to the Current Row's element cust_Version.</summary>
	<Description("cust_Version"), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(False), BusinessFieldDisplayInEditor()> _
	Public Property cust_Version() As Int32
		Get
			' Int32 column read and written with no special handling in this class; any increment
			' or comparison happens outside these accessors.
			Return CType(Me.CurrentRow("cust_Version"), Int32)
		End Get
		Set(ByVal Value As Int32)
			Me.CurrentRow("cust_Version") = Value
		End Set
	End Property
#End Region

	''' <summary>
	''' Tells the base class which enum names this object's fields, the same enum used in the
	''' AddBrokenRule overloads and the field-security arguments.
	''' </summary>
	Public Overrides Function GetFieldEnumType() As Type
		Return GetType(CustomersBOFieldNames)
	End Function
	''' <summary>
	''' Member ordinals follow the column order, so cust_pk is 0 and cust_Version is 19; reordering
	''' members would break that match with CreateTableSchema.
	''' </summary>
	Public Enum CustomersBOFieldNames
		[cust_pk]
		[cust_Company]
		[cust_Prefix]
		[cust_FirstName]
		[cust_MiddleName]
		[cust_LastName]
		[cust_Suffix]
		[cust_Address1]
		[cust_Address2]
		[cust_City]
		[cust_State]
		[cust_Postal]
		[cust_Country]
		[cust_Email]
		[cust_PhoneDay]
		[cust_PhoneDayType]
		[cust_PhoneNight]
		[cust_PhoneNightType]
		[cust_Created]
		[cust_Version]
		''' <summary>
		''' Ordinal 20, with no column behind it; FieldEnums maps it, but the DataColumn array, the
		''' field list and the type maps have no entry for it.
		''' </summary>
		CUSTOM_FIELD
	End Enum

#Region " Custom components descriptors "

	''' <summary>
	''' Descriptor for data binding: reads and writes go through the typed cust_pk property, so the
	''' same CurrentRow access and casts apply.
	''' </summary>
	Private Class Field_cust_pk_Descriptor
		Inherits FieldPropertyDescriptor

		Public Sub New()
			MyBase.New("cust_pk")
		End Sub

		''' <summary>
		''' The component must be a CustomersBO; CType on any other object throws
		''' InvalidCastException.
		''' </summary>
		Public Overrides Function GetValue(ByVal component As Object) As Object
			Return CType(component, CustomersBO).cust_pk
		End Function

		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			' CType from Object converts through VB rules, so a string such as "42" from a bound
			' control becomes the integer 42, while "abc" throws InvalidCastException.
			CType(component, CustomersBO).cust_pk = CType(Value, Int32)
		End Sub

		''' <summary>
		''' Per-instance field but fixed at GetType(Int32), matching the property's declared type.
		''' </summary>
		Private _PropertyType As Type = GetType(Int32)
		Public Overrides ReadOnly Property PropertyType() As System.Type
			Get
				Return _PropertyType
			End Get
		End Property

		''' <summary>
		''' Every descriptor reports the shared _ComponentType, which is GetType(CustomersBO).
		''' </summary>
		Public Overrides ReadOnly Property ComponentType() As System.Type
			Get
				Return CustomersBO._ComponentType
			End Get
		End Property
	End Class

	''' <summary>
	''' Same pattern as the cust_pk descriptor, typed as String.
	''' </summary>
	Private Class Field_cust_Company_Descriptor
		Inherits FieldPropertyDescriptor

		Public Sub New()
			MyBase.New("cust_Company")
		End Sub

		Public Overrides Function GetValue(ByVal component As Object) As Object
			Return CType(component, CustomersBO).cust_Company
		End Function

		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			' A non-string value is turned into its VB string form before storing, e.g. the
			' integer 7 becomes "7".
			CType(component, CustomersBO).cust_Company = CType(Value, String)
		End Sub

		Private _PropertyType As Type = GetType(String)
		Public Overrides ReadOnly Property PropertyType() As System.Type
			Get
				Return _PropertyType
			End Get
		End Property

		Public Overrides ReadOnly Property ComponentType() As System.Type
			Get
				Return CustomersBO._ComponentType
			End Get
		End Property
	End Class

	Private Class Field_cust_Prefix_Descriptor
		Inherits FieldPropertyDescriptor

		Public Sub New()
			MyBase.New("cust_Prefix")
		End Sub

		Public Overrides Function GetValue(ByVal component As Object) As Object
			Return CType(component, CustomersBO).cust_Prefix
		End Function

		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			CType(component, CustomersBO).cust_Prefix = CType(Value, String)
		End Sub

		Private _PropertyType As Type = GetType(String)
		Public Overrides ReadOnly Property PropertyType() As System.Type
			Get
				Return _PropertyType
			End Get
		End Property

		Public Overrides ReadOnly Property ComponentType() As System.Type
			Get
				Return CustomersBO._ComponentType
			End Get
		End Property
	End Class

	''' <summary>
	''' Binding descriptor for cust_FirstName; it adds no logic beyond the typed property.
	''' </summary>
	Private Class Field_cust_FirstName_Descriptor
		Inherits FieldPropertyDescriptor

		Public Sub New()
			MyBase.New("cust_FirstName")
		End Sub

		Public Overrides Function GetValue(ByVal component As Object) As Object
			Return CType(component, CustomersBO).cust_FirstName
		End Function

		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			CType(component, CustomersBO).cust_FirstName = CType(Value, String)
		End Sub

		Private _PropertyType As Type = GetType(String)
		Public Overrides ReadOnly Property PropertyType() As System.Type
			Get
				Return _PropertyType
			End Get
		End Property

		Public Overrides ReadOnly Property ComponentType() As System.Type
			Get
				Return CustomersBO._ComponentType
			End Get
		End Property
	End Class

	Private Class Field_cust_MiddleName_Descriptor
		Inherits FieldPropertyDescriptor

		Public Sub New()
			MyBase.New("cust_MiddleName")
		End Sub

		Public Overrides Function GetValue(ByVal component As Object) As Object
			Return CType(component, CustomersBO).cust_MiddleName
		End Function

		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			CType(component, CustomersBO).cust_MiddleName = CType(Value, String)
		End Sub

		Private _PropertyType As Type = GetType(String)
		Public Overrides ReadOnly Property PropertyType() As System.Type
			Get
				Return _PropertyType
			End Get
		End Property

		Public Overrides ReadOnly Property ComponentType() As System.Type
			Get
				Return CustomersBO._ComponentType
			End Get
		End Property
	End Class

	Private Class Field_cust_LastName_Descriptor
		Inherits FieldPropertyDescriptor

		Public Sub New()
			MyBase.New("cust_LastName")
		End Sub

		Public Overrides Function GetValue(ByVal component As Object) As Object
			Return CType(component, CustomersBO).cust_LastName
		End Function

		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			CType(component, CustomersBO).cust_LastName = CType(Value, String)
		End Sub

		Private _PropertyType As Type = GetType(String)
		Public Overrides ReadOnly Property PropertyType() As System.Type
			Get
				Return _PropertyType
			End Get
		End Property

		Public Overrides ReadOnly Property ComponentType() As System.Type
			Get
				Return CustomersBO._ComponentType
			End Get
		End Property
	End Class

	Private Class Field_cust_Suffix_Descriptor
		Inherits FieldPropertyDescriptor

		Public Sub New()
			MyBase.New("cust_Suffix")
		End Sub

		Public Overrides Function GetValue(ByVal component As Object) As Object
			Return CType(component, CustomersBO).cust_Suffix
		End Function

		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			CType(component, CustomersBO).cust_Suffix = CType(Value, String)
		End Sub

		Private _PropertyType As Type = GetType(String)
		Public Overrides ReadOnly Property PropertyType() As System.Type
			Get
				Return _PropertyType
			End Get
		End Property

		Public Overrides ReadOnly Property ComponentType() As System.Type
			Get
				Return CustomersBO._ComponentType
			End Get
		End Property
	End Class

	Private Class Field_cust_Address1_Descriptor
		Inherits FieldPropertyDescriptor

		Public Sub New()
			MyBase.New("cust_Address1")
		End Sub

		Public Overrides Function GetValue(ByVal component As Object) As Object
			Return CType(component, CustomersBO).cust_Address1
		End Function

		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			CType(component, CustomersBO).cust_Address1 = CType(Value, String)
		End Sub

		Private _PropertyType As Type = GetType(String)
		Public Overrides ReadOnly Property PropertyType() As System.Type
			Get
				Return _PropertyType
			End Get
		End Property

		Public Overrides ReadOnly Property ComponentType() As System.Type
			Get
				Return CustomersBO._ComponentType
			End Get
		End Property
	End Class

	''' <summary>
	''' Binding descriptor for the second address line; same shape as the first.
	''' </summary>
	Private Class Field_cust_Address2_Descriptor
		Inherits FieldPropertyDescriptor

		Public Sub New()
			MyBase.New("cust_Address2")
		End Sub

		Public Overrides Function GetValue(ByVal component As Object) As Object
			Return CType(component, CustomersBO).cust_Address2
		End Function

		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			CType(component, CustomersBO).cust_Address2 = CType(Value, String)
		End Sub

		Private _PropertyType As Type = GetType(String)
		Public Overrides ReadOnly Property PropertyType() As System.Type
			Get
				Return _PropertyType
			End Get
		End Property

		Public Overrides ReadOnly Property ComponentType() As System.Type
			Get
				Return CustomersBO._ComponentType
			End Get
		End Property
	End Class

	Private Class Field_cust_City_Descriptor
		Inherits FieldPropertyDescriptor

		Public Sub New()
			MyBase.New("cust_City")
		End Sub

		Public Overrides Function GetValue(ByVal component As Object) As Object
			Return CType(component, CustomersBO).cust_City
		End Function

		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			CType(component, CustomersBO).cust_City = CType(Value, String)
		End Sub

		Private _PropertyType As Type = GetType(String)
		Public Overrides ReadOnly Property PropertyType() As System.Type
			Get
				Return _PropertyType
			End Get
		End Property

		Public Overrides ReadOnly Property ComponentType() As System.Type
			Get
				Return CustomersBO._ComponentType
			End Get
		End Property
	End Class

	Private Class Field_cust_State_Descriptor
		Inherits FieldPropertyDescriptor

		Public Sub New()
			MyBase.New("cust_State")
		End Sub

		Public Overrides Function GetValue(ByVal component As Object) As Object
			Return CType(component, CustomersBO).cust_State
		End Function

		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			CType(component, CustomersBO).cust_State = CType(Value, String)
		End Sub

		Private _PropertyType As Type = GetType(String)
		Public Overrides ReadOnly Property PropertyType() As System.Type
			Get
				Return _PropertyType
			End Get
		End Property

		Public Overrides ReadOnly Property ComponentType() As System.Type
			Get
				Return CustomersBO._ComponentType
			End Get
		End Property
	End Class

	''' <summary>
	''' Binding descriptor for cust_Postal; the value passes through as a String and no length check
	''' is made here.
	''' </summary>
	Private Class Field_cust_Postal_Descriptor
		Inherits FieldPropertyDescriptor

		Public Sub New()
			MyBase.New("cust_Postal")
		End Sub

		Public Overrides Function GetValue(ByVal component As Object) As Object
			Return CType(component, CustomersBO).cust_Postal
		End Function

		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			CType(component, CustomersBO).cust_Postal = CType(Value, String)
		End Sub

		Private _PropertyType As Type = GetType(String)
		Public Overrides ReadOnly Property PropertyType() As System.Type
			Get
				Return _PropertyType
			End Get
		End Property

		Public Overrides ReadOnly Property ComponentType() As System.Type
			Get
				Return CustomersBO._ComponentType
			End Get
		End Property
	End Class

	Private Class Field_cust_Country_Descriptor
		Inherits FieldPropertyDescriptor

		Public Sub New()
			MyBase.New("cust_Country")
		End Sub

		Public Overrides Function GetValue(ByVal component As Object) As Object
			Return CType(component, CustomersBO).cust_Country
		End Function

		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			CType(component, CustomersBO).cust_Country = CType(Value, String)
		End Sub

		Private _PropertyType As Type = GetType(String)
		Public Overrides ReadOnly Property PropertyType() As System.Type
			Get
				Return _PropertyType
			End Get
		End Property

		Public Overrides ReadOnly Property ComponentType() As System.Type
			Get
				Return CustomersBO._ComponentType
			End Get
		End Property
	End Class

	Private Class Field_cust_Email_Descriptor
		Inherits FieldPropertyDescriptor

		Public Sub New()
			MyBase.New("cust_Email")
		End Sub

		Public Overrides Function GetValue(ByVal component As Object) As Object
			Return CType(component, CustomersBO).cust_Email
		End Function

		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			CType(component, CustomersBO).cust_Email = CType(Value, String)
		End Sub

		Private _PropertyType As Type = GetType(String)
		Public Overrides ReadOnly Property PropertyType() As System.Type
			Get
				Return _PropertyType
			End Get
		End Property

		Public Overrides ReadOnly Property ComponentType() As System.Type
			Get
				Return CustomersBO._ComponentType
			End Get
		End Property
	End Class

	Private Class Field_cust_PhoneDay_Descriptor
		Inherits FieldPropertyDescriptor

		Public Sub New()
			MyBase.New("cust_PhoneDay")
		End Sub

		Public Overrides Function GetValue(ByVal component As Object) As Object
			Return CType(component, CustomersBO).cust_PhoneDay
		End Function

		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			CType(component, CustomersBO).cust_PhoneDay = CType(Value, String)
		End Sub

		Private _PropertyType As Type = GetType(String)
		Public Overrides ReadOnly Property PropertyType() As System.Type
			Get
				Return _PropertyType
			End Get
		End Property

		Public Overrides ReadOnly Property ComponentType() As System.Type
			Get
				Return CustomersBO._ComponentType
			End Get
		End Property
	End Class

	''' <summary>
	''' Int32 descriptor; SetValue converts through CType, so numeric strings are accepted the same
	''' way as for cust_pk.
	''' </summary>
	Private Class Field_cust_PhoneDayType_Descriptor
		Inherits FieldPropertyDescriptor

		Public Sub New()
			MyBase.New("cust_PhoneDayType")
		End Sub

		Public Overrides Function GetValue(ByVal component As Object) As Object
			Return CType(component, CustomersBO).cust_PhoneDayType
		End Function

		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			' A Double such as 2.5 is rounded by the VB conversion (banker's rounding gives 2)
			' rather than rejected.
			CType(component, CustomersBO).cust_PhoneDayType = CType(Value, Int32)
		End Sub

		Private _PropertyType As Type = GetType(Int32)
		Public Overrides ReadOnly Property PropertyType() As System.Type
			Get
				Return _PropertyType
			End Get
		End Property

		Public Overrides ReadOnly Property ComponentType() As System.Type
			Get
				Return CustomersBO._ComponentType
			End Get
		End Property
	End Class

	Private Class Field_cust_PhoneNight_Descriptor
		Inherits FieldPropertyDescriptor

		Public Sub New()
			MyBase.New("cust_PhoneNight")
		End Sub

		Public Overrides Function GetValue(ByVal component As Object) As Object
			Return CType(component, CustomersBO).cust_PhoneNight
		End Function

		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			CType(component, CustomersBO).cust_PhoneNight = CType(Value, String)
		End Sub

		Private _PropertyType As Type = GetType(String)
		Public Overrides ReadOnly Property PropertyType() As System.Type
			Get
				Return _PropertyType
			End Get
		End Property

		Public Overrides ReadOnly Property ComponentType() As System.Type
			Get
				Return CustomersBO._ComponentType
			End Get
		End Property
	End Class

	''' <summary>
	''' Same Int32 conversion rules as the day-phone type descriptor.
	''' </summary>
	Private Class Field_cust_PhoneNightType_Descriptor
		Inherits FieldPropertyDescriptor

		Public Sub New()
			MyBase.New("cust_PhoneNightType")
		End Sub

		Public Overrides Function GetValue(ByVal component As Object) As Object
			Return CType(component, CustomersBO).cust_PhoneNightType
		End Function

		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			CType(component, CustomersBO).cust_PhoneNightType = CType(Value, Int32)
		End Sub

		Private _PropertyType As Type = GetType(Int32)
		Public Overrides ReadOnly Property PropertyType() As System.Type
			Get
				Return _PropertyType
			End Get
		End Property

		Public Overrides ReadOnly Property ComponentType() As System.Type
			Get
				Return CustomersBO._ComponentType
			End Get
		End Property
	End Class

	''' <summary>
	''' DateTime descriptor; SetValue uses VB's DateTime conversion, so a date string is parsed
	''' under the current culture.
	''' </summary>
	Private Class Field_cust_Created_Descriptor
		Inherits FieldPropertyDescriptor

		Public Sub New()
			MyBase.New("cust_Created")
		End Sub

		Public Overrides Function GetValue(ByVal component As Object) As Object
			Return CType(component, CustomersBO).cust_Created
		End Function

		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			' An unparsable string throws InvalidCastException before anything is written to the
			' row.
			CType(component, CustomersBO).cust_Created = CType(Value, DateTime)
		End Sub

		Private _PropertyType As Type = GetType(DateTime)
		Public Overrides ReadOnly Property PropertyType() As System.Type
			Get
				Return _PropertyType
			End Get
		End Property

		Public Overrides ReadOnly Property ComponentType() As System.Type
			Get
				Return CustomersBO._ComponentType
			End Get
		End Property
	End Class

	''' <summary>
	''' Int32 descriptor for cust_Version, the last of the twenty registered in the shared
	''' constructor.
	''' </summary>
	Private Class Field_cust_Version_Descriptor
		Inherits FieldPropertyDescriptor

		Public Sub New()
			MyBase.New("cust_Version")
		End Sub

		Public Overrides Function GetValue(ByVal component As Object) As Object
			Return CType(component, CustomersBO).cust_Version
		End Function

		Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
			CType(component, CustomersBO).cust_Version = CType(Value, Int32)
		End Sub

		Private _PropertyType As Type = GetType(Int32)
		Public Overrides ReadOnly Property PropertyType() As System.Type
			Get
				Return _PropertyType
			End Get
		End Property

		Public Overrides ReadOnly Property ComponentType() As System.Type
			Get
				Return CustomersBO._ComponentType
			End Get
		End Property
	End Class

#End Region

	''' <summary>
	''' Read-and-set flag: the first read in the whole process returns False and sets the shared
	''' flag, and every later read, from any instance, returns True.
	''' </summary>
	Protected Overrides ReadOnly Property AreCustomDescriptorsEvaluated() As Boolean
		Get
			' The old value is kept before the flag is set, so the caller learns whether
			' evaluation had already happened.
			Dim wasEvaluated As Boolean = _AreCustomDescriptorsEvaluated
			_AreCustomDescriptorsEvaluated = True
			Return wasEvaluated
		End Get
	End Property
	''' <summary>
	''' Shared, so it records evaluation once per type rather than once per object.
	''' </summary>
	Private Shared _AreCustomDescriptorsEvaluated As Boolean = False
	''' <summary>
	''' Cached type object that every nested descriptor returns as its ComponentType.
	''' </summary>
	Private Shared _ComponentType As Type = GetType(CustomersBO)

	''' <summary>
	''' Returns the shared descriptor dictionary keyed by column name.
	''' </summary>
	Protected Overrides ReadOnly Property PropertyDescriptors() As PropertyDescriptorDictionary
		Get
			Return _PropertyDescriptors
		End Get
	End Property
	''' <summary>
	''' Filled once with one descriptor per column in the shared constructor.
	''' </summary>
	Private Shared _PropertyDescriptors As PropertyDescriptorDictionary

	''' <summary>
	''' Runs once, before the first instance is created or a shared member is used, so every lookup
	''' the overridden properties return is ready by then.
	''' </summary>
	Shared Sub New()
		' The argument 25 sets the starting size; twenty descriptors are added.
		_PropertyDescriptors = New PropertyDescriptorDictionary(25)
		' Keys are the exact column names, matching the names each descriptor passes to its base
		' constructor.
		_PropertyDescriptors.Add("cust_pk", New Field_cust_pk_Descriptor())
		_PropertyDescriptors.Add("cust_Company", New Field_cust_Company_Descriptor())
		_PropertyDescriptors.Add("cust_Prefix", New Field_cust_Prefix_Descriptor())
		_PropertyDescriptors.Add("cust_FirstName", New Field_cust_FirstName_Descriptor())
		_PropertyDescriptors.Add("cust_MiddleName", New Field_cust_MiddleName_Descriptor())
		_PropertyDescriptors.Add("cust_LastName", New Field_cust_LastName_Descriptor())
		_PropertyDescriptors.Add("cust_Suffix", New Field_cust_Suffix_Descriptor())
		_PropertyDescriptors.Add("cust_Address1", New Field_cust_Address1_Descriptor())
		_PropertyDescriptors.Add("cust_Address2", New Field_cust_Address2_Descriptor())
		_PropertyDescriptors.Add("cust_City", New Field_cust_City_Descriptor())
		_PropertyDescriptors.Add("cust_State", New Field_cust_State_Descriptor())
		_PropertyDescriptors.Add("cust_Postal", New Field_cust_Postal_Descriptor())
		_PropertyDescriptors.Add("cust_Country", New Field_cust_Country_Descriptor())
		_PropertyDescriptors.Add("cust_Email", New Field_cust_Email_Descriptor())
		_PropertyDescriptors.Add("cust_PhoneDay", New Field_cust_PhoneDay_Descriptor())
		_PropertyDescriptors.Add("cust_PhoneDayType", New Field_cust_PhoneDayType_Descriptor())
		_PropertyDescriptors.Add("cust_PhoneNight", New Field_cust_PhoneNight_Descriptor())
		_PropertyDescriptors.Add("cust_PhoneNightType", New Field_cust_PhoneNightType_Descriptor())
		_PropertyDescriptors.Add("cust_Created", New Field_cust_Created_Descriptor())
		_PropertyDescriptors.Add("cust_Version", New Field_cust_Version_Descriptor())

		' The order here matches AllFieldNames and CreateTableSchema.
		_AllFieldsList = New List(Of String)(20)
		_AllFieldsList.Add("cust_pk")
		_AllFieldsList.Add("cust_Company")
		_AllFieldsList.Add("cust_Prefix")
		_AllFieldsList.Add("cust_FirstName")
		_AllFieldsList.Add("cust_MiddleName")
		_AllFieldsList.Add("cust_LastName")
		_AllFieldsList.Add("cust_Suffix")
		_AllFieldsList.Add("cust_Address1")
		_AllFieldsList.Add("cust_Address2")
		_AllFieldsList.Add("cust_City")
		_AllFieldsList.Add("cust_State")
		_AllFieldsList.Add("cust_Postal")
		_AllFieldsList.Add("cust_Country")
		_AllFieldsList.Add("cust_Email")
		_AllFieldsList.Add("cust_PhoneDay")
		_AllFieldsList.Add("cust_PhoneDayType")
		_AllFieldsList.Add("cust_PhoneNight")
		_AllFieldsList.Add("cust_PhoneNightType")
		_AllFieldsList.Add("cust_Created")
		_AllFieldsList.Add("cust_Version")

		' Dictionary.Add throws ArgumentException on a repeated key, so a duplicated column name
		' would make the shared constructor fail and the type unusable.
		_FieldDbTypes = New Dictionary(Of String, DbType)(20)
		_FieldDbTypes.Add("cust_pk", DbType.Int32)
		_FieldDbTypes.Add("cust_Company", DbType.String)
		_FieldDbTypes.Add("cust_Prefix", DbType.String)
		_FieldDbTypes.Add("cust_FirstName", DbType.String)
		_FieldDbTypes.Add("cust_MiddleName", DbType.String)
		_FieldDbTypes.Add("cust_LastName", DbType.String)
		_FieldDbTypes.Add("cust_Suffix", DbType.String)
		_FieldDbTypes.Add("cust_Address1", DbType.String)
		_FieldDbTypes.Add("cust_Address2", DbType.String)
		_FieldDbTypes.Add("cust_City", DbType.String)
		_FieldDbTypes.Add("cust_State", DbType.String)
		' AnsiString marks the non-Unicode text columns: postal code, e-mail and both phone
		' numbers.
		_FieldDbTypes.Add("cust_Postal", DbType.AnsiString)
		_FieldDbTypes.Add("cust_Country", DbType.String)
		_FieldDbTypes.Add("cust_Email", DbType.AnsiString)
		_FieldDbTypes.Add("cust_PhoneDay", DbType.AnsiString)
		_FieldDbTypes.Add("cust_PhoneDayType", DbType.Int32)
		_FieldDbTypes.Add("cust_PhoneNight", DbType.AnsiString)
		_FieldDbTypes.Add("cust_PhoneNightType", DbType.Int32)
		_FieldDbTypes.Add("cust_Created", DbType.DateTime)
		_FieldDbTypes.Add("cust_Version", DbType.Int32)

		' Sized for 21 entries because CUSTOM_FIELD is included.
		_FieldEnums = New BusinessLayerFieldEnumDictionary(21)
		_FieldEnums.Add("cust_pk", CustomersBOFieldNames.cust_pk)
		_FieldEnums.Add("cust_Company", CustomersBOFieldNames.cust_Company)
		_FieldEnums.Add("cust_Prefix", CustomersBOFieldNames.cust_Prefix)
		_FieldEnums.Add("cust_FirstName", CustomersBOFieldNames.cust_FirstName)
		_FieldEnums.Add("cust_MiddleName", CustomersBOFieldNames.cust_MiddleName)
		_FieldEnums.Add("cust_LastName", CustomersBOFieldNames.cust_LastName)
		_FieldEnums.Add("cust_Suffix", CustomersBOFieldNames.cust_Suffix)
		_FieldEnums.Add("cust_Address1", CustomersBOFieldNames.cust_Address1)
		_FieldEnums.Add("cust_Address2", CustomersBOFieldNames.cust_Address2)
		_FieldEnums.Add("cust_City", CustomersBOFieldNames.cust_City)
		_FieldEnums.Add("cust_State", CustomersBOFieldNames.cust_State)
		_FieldEnums.Add("cust_Postal", CustomersBOFieldNames.cust_Postal)
		_FieldEnums.Add("cust_Country", CustomersBOFieldNames.cust_Country)
		_FieldEnums.Add("cust_Email", CustomersBOFieldNames.cust_Email)
		_FieldEnums.Add("cust_PhoneDay", CustomersBOFieldNames.cust_PhoneDay)
		_FieldEnums.Add("cust_PhoneDayType", CustomersBOFieldNames.cust_PhoneDayType)
		_FieldEnums.Add("cust_PhoneNight", CustomersBOFieldNames.cust_PhoneNight)
		_FieldEnums.Add("cust_PhoneNightType", CustomersBOFieldNames.cust_PhoneNightType)
		_FieldEnums.Add("cust_Created", CustomersBOFieldNames.cust_Created)
		_FieldEnums.Add("cust_Version", CustomersBOFieldNames.cust_Version)
		' The only entry with no matching column in the other maps.
		_FieldEnums.Add("CUSTOM_FIELD", CustomersBOFieldNames.CUSTOM_FIELD)

		' Lengths for the text columns; every Int32 and DateTime column gets 0.
		_FieldLengths = New Dictionary(Of String, Integer)(20)
		_FieldLengths.Add("cust_pk", 0)
		' Company and both address lines allow 150 characters, the largest limits in this map.
		_FieldLengths.Add("cust_Company", 150)
		_FieldLengths.Add("cust_Prefix", 20)
		_FieldLengths.Add("cust_FirstName", 60)
		_FieldLengths.Add("cust_MiddleName", 60)
		_FieldLengths.Add("cust_LastName", 60)
		_FieldLengths.Add("cust_Suffix", 20)
		_FieldLengths.Add("cust_Address1", 150)
		_FieldLengths.Add("cust_Address2", 150)
		_FieldLengths.Add("cust_City", 60)
		_FieldLengths.Add("cust_State", 128)
		_FieldLengths.Add("cust_Postal", 20)
		_FieldLengths.Add("cust_Country", 120)
		_FieldLengths.Add("cust_Email", 100)
		_FieldLengths.Add("cust_PhoneDay", 20)
		_FieldLengths.Add("cust_PhoneDayType", 0)
		_FieldLengths.Add("cust_PhoneNight", 20)
		_FieldLengths.Add("cust_PhoneNightType", 0)
		_FieldLengths.Add("cust_Created", 0)
		_FieldLengths.Add("cust_Version", 0)

		' Provider-specific types stored as Integer; the SqlDbType members widen to Integer on
		' Add.
		_FieldNativeDbTypes = New Dictionary(Of String, Integer)(20)
		_FieldNativeDbTypes.Add("cust_pk", SqlDbType.Int)
		_FieldNativeDbTypes.Add("cust_Company", SqlDbType.NVarChar)
		_FieldNativeDbTypes.Add("cust_Prefix", SqlDbType.NVarChar)
		_FieldNativeDbTypes.Add("cust_FirstName", SqlDbType.NVarChar)
		_FieldNativeDbTypes.Add("cust_MiddleName", SqlDbType.NVarChar)
		_FieldNativeDbTypes.Add("cust_LastName", SqlDbType.NVarChar)
		_FieldNativeDbTypes.Add("cust_Suffix", SqlDbType.NVarChar)
		_FieldNativeDbTypes.Add("cust_Address1", SqlDbType.NVarChar)
		_FieldNativeDbTypes.Add("cust_Address2", SqlDbType.NVarChar)
		_FieldNativeDbTypes.Add("cust_City", SqlDbType.NVarChar)
		_FieldNativeDbTypes.Add("cust_State", SqlDbType.NVarChar)
		' The four VarChar entries line up with the four AnsiString entries in _FieldDbTypes.
		_FieldNativeDbTypes.Add("cust_Postal", SqlDbType.VarChar)
		_FieldNativeDbTypes.Add("cust_Country", SqlDbType.NVarChar)
		_FieldNativeDbTypes.Add("cust_Email", SqlDbType.VarChar)
		_FieldNativeDbTypes.Add("cust_PhoneDay", SqlDbType.VarChar)
		_FieldNativeDbTypes.Add("cust_PhoneDayType", SqlDbType.Int)
		_FieldNativeDbTypes.Add("cust_PhoneNight", SqlDbType.VarChar)
		_FieldNativeDbTypes.Add("cust_PhoneNightType", SqlDbType.Int)
		_FieldNativeDbTypes.Add("cust_Created", SqlDbType.DateTime)
		_FieldNativeDbTypes.Add("cust_Version", SqlDbType.Int)

		' Created empty; nothing in this class adds keys to it.
		_FieldPermissionKeys = New Dictionary(Of String, String)(20)
	End Sub

	''' <summary>
	''' Default constructor: base setup, the empty designer initializer, then the event
	''' subscriptions.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		InitializeComponent()
		' Every constructor ends with this call, so each instance subscribes its two hooks exactly
		' once.
		AddHandlers()
	End Sub
	''' <summary>
	''' Container overload used when the object is placed on a designer surface.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New(ByVal Container As System.ComponentModel.IContainer)
		MyBase.New()
		' Adding to the container lets the container dispose this object with its other
		' components; a Nothing container throws NullReferenceException here.
		Container.Add(Me)
		InitializeComponent()
		AddHandlers()
	End Sub
	''' <summary>
	''' Deserialization constructor; it runs the same setup steps, so a deserialized object has its
	''' hooks wired like a newly constructed one.
	''' </summary>
	Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
		MyBase.New(info, context)
		InitializeComponent()
		AddHandlers()
	End Sub

	''' <summary>
	''' Subscribes the two private handlers to base-class events; calling it a second time on the
	''' same instance would subscribe each handler twice.
	''' </summary>
	Private Sub AddHandlers()
		AddHandler Me.CheckRulesOnCurrentRow, AddressOf CustomersBO_CheckRulesOnCurrentRow
		AddHandler Me.SetDefaultValues, AddressOf CustomersBO_SetDefaultValues
	End Sub

	''' <summary>
	''' Loads up to 100 rows through the base FillDataTable; with no ORDER BY, SQL Server does not
	''' guarantee which 100 rows are returned.
	''' </summary>
	Public Sub FillTop100()
		Me.FillDataTable("SELECT TOP 100 * FROM Customers")
	End Sub

	''' <summary>
	''' Subscribed in AddHandlers to the base CheckRulesOnCurrentRow event; the AddBrokenRule
	''' overloads above are the calls for recording failed rules on the current row.
	''' </summary>
	Private Sub CustomersBO_CheckRulesOnCurrentRow(ByVal e As CheckRulesEventArgs)

	End Sub

	''' <summary>
	''' Subscribed in AddHandlers to the base SetDefaultValues event; its body assigns no values.
	''' </summary>
	Private Sub CustomersBO_SetDefaultValues()

	End Sub

End Class
