Imports System.ComponentModel
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports MicroFour.StrataFrame.Business
Imports WindowsApplication1.CustomersBO

''' <summary>
''' Extends CustomersBO the way a program would, adding rules and a custom descriptor, and checks
''' that the hooks reach the business framework.
''' </summary>
Public Class HooksTests

    ''' <summary>A business object with rules, as a program's own subclass would add them.</summary>
    Private Class RuledCustomersBO
        Inherits CustomersBO

        ''' <summary>
        ''' Handling the event in the constructor makes every instance run CheckCustomer on each
        ''' CheckRules call, and in the order the rules are added.
        ''' </summary>
        Public Sub New()
            AddHandler Me.CheckRulesOnCurrentRow, AddressOf CheckCustomer
        End Sub

        ''' <summary>
        ''' Both overloads record the field by name. The key form keeps the key text as the message,
        ''' which is why the test expects "PostalRequired".
        ''' </summary>
        Private Sub CheckCustomer(ByVal e As CheckRulesEventArgs)
            If cust_Email = "" Then AddBrokenRule(CustomersBOFieldNames.cust_Email, "An email address is required.")
            If cust_Postal = "" Then AddBrokenRuleByKey("cust_Postal", "PostalRequired")
        End Sub
    End Class

    ''' <summary>A report that adds one descriptor of its own to the report's.</summary>
    Private Class NamedCustomersReportBO
        Inherits CustomersReportBO

        ''' <summary>
        ''' Shared across all instances, so the test can prove that the descriptors are asked for
        ''' once per class and not once per object or per request.
        ''' </summary>
        Public Shared Asked As Integer

        ''' <summary>
        ''' Keeps whatever the base report adds and appends FullName, so the bound list gets the
        ''' report's fields plus one.
        ''' </summary>
        Protected Overrides Function GetCustomBindablePropertyDescriptors() As FieldPropertyDescriptor()
            Asked += 1
            Dim descriptors As New List(Of FieldPropertyDescriptor)(MyBase.GetCustomBindablePropertyDescriptors())
            descriptors.Add(New FullNameDescriptor())
            Return descriptors.ToArray()
        End Function

        Private Class FullNameDescriptor
            Inherits FieldPropertyDescriptor

            Public Sub New()
                MyBase.New("FullName")
            End Sub

            ''' <summary>
            ''' Joins the first and last names with one space, so the first sample customer reads
            ''' "Ann Baker". The component must be a CustomersBO, or the cast throws.
            ''' </summary>
            Public Overrides Function GetValue(ByVal component As Object) As Object
                Return CType(component, CustomersBO).cust_FirstName & " " & CType(component, CustomersBO).cust_LastName
            End Function

            Public Overrides Sub SetValue(ByVal component As Object, ByVal Value As Object)
            End Sub

            Public Overrides ReadOnly Property PropertyType() As Type
                Get
                    Return GetType(String)
                End Get
            End Property

            Public Overrides ReadOnly Property ComponentType() As Type
                Get
                    Return GetType(CustomersBO)
                End Get
            End Property
        End Class
    End Class

    ''' <summary>
    ''' Deletes the database before each test, so fills rebuild it from the schema script with the
    ''' sample customers.
    ''' </summary>
    Public Sub New()
        TestDatabase.Reset()
    End Sub

    ''' <summary>
    ''' Binding the report yields 21 descriptors: the report's fields plus FullName. Asking the list
    ''' a second time still gives 21 while Asked stays at 1, which shows the custom descriptors were
    ''' kept after the first request.
    ''' </summary>
    <Fact()> Public Sub ReportBindingAddsTheCustomDescriptorsOnce()
        Dim report As New NamedCustomersReportBO()
        report.FillTop100()
        Dim source As New BusinessBindingSource(Of NamedCustomersReportBO)()
        source.BusinessObject = report
        Dim list As System.Collections.IList = CType(source, IListSource).GetList()
        Dim fields As PropertyDescriptorCollection = CType(list, ITypedList).GetItemProperties(Nothing)
        Assert.Equal(21, fields.Count)
        Assert.Equal("Ann Baker", fields("FullName").GetValue(list(0)))
        Assert.Equal(21, CType(list, ITypedList).GetItemProperties(Nothing).Count)
        Assert.Equal(1, NamedCustomersReportBO.Asked)
    End Sub

    ''' <summary>
    ''' The first sample record passes both rules. Blanking email and postal breaks them in the
    ''' order CheckCustomer adds them. Refilling both and checking again leaves no broken rules,
    ''' because each CheckRules clears the list before raising the event.
    ''' </summary>
    <Fact()> Public Sub RuleCheckRecordsTheRulesBrokenByFieldAndByKey()
        Dim bo As New RuledCustomersBO()
        bo.FillTop100()
        Assert.True(bo.CheckRules())
        bo.cust_Email = ""
        bo.cust_Postal = ""
        Assert.False(bo.CheckRules())
        Assert.Equal({"cust_Email", "cust_Postal"}, bo.BrokenRules.ConvertAll(Function(rule) rule.FieldName))
        Assert.Equal({"An email address is required.", "PostalRequired"}, bo.BrokenRules.ConvertAll(Function(rule) rule.Message))
        bo.cust_Email = "ann@harbor.example"
        bo.cust_Postal = "97201"
        Assert.True(bo.CheckRules())
        Assert.Empty(bo.BrokenRules)
    End Sub

    ''' <summary>
    ''' Add appends a fourth row after the three filled ones, makes it current and raises
    ''' SetDefaultValues. The handler's country lands on that new row, while its other fields stay
    ''' DBNull and their typed getters throw.
    ''' </summary>
    <Fact()> Public Sub AddMakesANewCurrentRecordWithDefaults()
        Dim bo As New CustomersBO()
        bo.FillTop100()
        AddHandler bo.SetDefaultValues, Sub() bo.cust_Country = "Norway"
        bo.Add()
        Assert.Equal(4, bo.CurrentRow.Table.Rows.Count)
        Assert.Equal("Norway", bo.cust_Country)
        Assert.Throws(Of InvalidCastException)(Function() bo.cust_Company)
    End Sub

    ''' <summary>
    ''' A column with no permission key is granted without raising CheckFieldSecurity, so asked
    ''' stays empty at first. The custom field brings its own key and the handler denies it. Adding
    ''' a key for cust_Email sends the next check to the handler, which grants it, and each call is
    ''' logged as Field:CustomField:Key, with an empty middle part for a column. Finally removes the
    ''' key so that it does not outlive the test.
    ''' </summary>
    <Fact()> Public Sub FieldPermissionAsksTheHandlersOnlyForFieldsWithAKey()
        Dim bo As New CustomersBO()
        Dim asked As New List(Of String)
        AddHandler bo.CheckFieldSecurity,
            Sub(sender As Object, e As CheckFieldSecurityEventArgs(Of CustomersBOFieldNames))
                asked.Add(e.Field.ToString() & ":" & e.CustomField & ":" & e.PermissionKey)
                e.Permission.Granted = e.Field <> CustomersBOFieldNames.CUSTOM_FIELD
            End Sub
        Assert.True(bo.GetFieldPermission(CustomersBOFieldNames.cust_Email).Granted)
        Assert.Empty(asked)
        Assert.False(bo.GetFieldPermission(CustomersBOFieldNames.CUSTOM_FIELD, "CreditLimit", "EditCredit").Granted)
        bo.FieldPermissionKeys.Add("cust_Email", "EditEmail")
        Try
            Assert.True(bo.GetFieldPermission(CustomersBOFieldNames.cust_Email).Granted)
        Finally
            bo.FieldPermissionKeys.Remove("cust_Email")
        End Try
        Assert.Equal({"CUSTOM_FIELD:CreditLimit:EditCredit", "cust_Email::EditEmail"}, asked)
    End Sub

    ''' <summary>
    ''' Serializes the filled object after editing the city and reads it back. The copy holds all
    ''' three rows, keeps the current record's unsaved edit, and returns the created field as a
    ''' DateTime.
    ''' </summary>
    <Fact()> Public Sub CustomersRoundTripThroughBinaryFormatter()
        Dim bo As New CustomersBO()
        bo.FillTop100()
        bo.cust_City = "Bergen"
        Dim stream As New MemoryStream()
        Dim formatter As New BinaryFormatter()
        formatter.Serialize(stream, bo)
        stream.Position = 0
        Dim copy As CustomersBO = CType(formatter.Deserialize(stream), CustomersBO)
        Assert.Equal(3, copy.CurrentRow.Table.Rows.Count)
        Assert.Equal("Bergen", copy.cust_City)
        Assert.Equal(New DateTime(2024, 3, 1, 9, 30, 0), copy.cust_Created)
    End Sub

End Class
