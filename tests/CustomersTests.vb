Imports System.ComponentModel

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class CustomersTests

    ''' <summary>
    ''' xUnit makes a new instance for each test, so every test starts by deleting the shared
    ''' database file. The next fill rebuilds it with the three sample customers, and parallel runs
    ''' are disabled because all tests use that one file.
    ''' </summary>
    Public Sub New()
        TestDatabase.Reset()
    End Sub

    ''' <summary>
    ''' DoEvents lets Load run and its fill reach the grid. The grid is the form's first control,
    ''' and index 2 is the third sample customer.
    ''' </summary>
    <Fact()> Public Sub MainWindowListsTheCustomersOfTheDatabase()
        Using form As New MainForm()
            form.Show()
            Application.DoEvents()
            Dim grid As DataGridView = CType(form.Controls(0), DataGridView)
            Assert.Equal(3, grid.Rows.Count)
            Assert.Equal("Northgate Books", grid.Rows(2).Cells("cust_Company").Value)
        End Using
    End Sub

    ''' <summary>
    ''' The first fill creates the file, then keys 4 to 101 are inserted directly, making 101
    ''' customers. The second fill keeps 100 of them, with the first record, key 1, current.
    ''' </summary>
    <Fact()> Public Sub FillTop100LoadsAHundredTypedRows()
        Dim bo As New CustomersBO()
        bo.FillTop100()
        TestDatabase.AddCustomers(4, 101)
        bo.FillTop100()
        Assert.Equal(100, bo.CurrentRow.Table.Rows.Count)
        Assert.Equal(1, bo.cust_pk)
        Assert.IsType(Of DateTime)(bo.CurrentRow("cust_Created"))
        Assert.IsType(Of Int32)(bo.CurrentRow("cust_PhoneDayType"))
    End Sub

    ''' <summary>
    ''' Once a field holds DBNull, its typed getter throws InvalidCastException.
    ''' </summary>
    <Fact()> Public Sub TypedFieldsWriteAndReadTheCurrentRecord()
        Dim bo As New CustomersBO()
        bo.FillTop100()
        bo.cust_City = "Bergen"
        bo.cust_Version = 7
        Assert.Equal("Bergen", bo.cust_City)
        Assert.Equal(7, bo.cust_Version)
        bo.CurrentRow("cust_MiddleName") = DBNull.Value
        Assert.Throws(Of InvalidCastException)(Function() bo.cust_MiddleName)
    End Sub

    ''' <summary>
    ''' Every list item shares the object's table, so setting a value through a descriptor on item 1
    ''' writes to row 1 of that table.
    ''' </summary>
    <Fact()> Public Sub BindingSourceListsTheFieldsAndEditsTheRecords()
        Dim bo As New CustomersBO()
        bo.FillTop100()
        Dim source As New CustomersDataSourceBBS()
        source.BusinessObject = bo
        Dim list As System.Collections.IList = CType(source, IListSource).GetList()
        Dim fields As PropertyDescriptorCollection = CType(list, ITypedList).GetItemProperties(Nothing)
        Assert.Equal(20, fields.Count)
        Assert.Equal(GetType(DateTime), fields("cust_Created").PropertyType)
        fields("cust_Company").SetValue(list(1), "Renamed Farms")
        Assert.Equal("Renamed Farms", bo.CurrentRow.Table.Rows(1)("cust_Company"))
    End Sub

End Class
