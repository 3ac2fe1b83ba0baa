' Exposes CustomersBO through a StrataFrame binding source shown in the toolbox.
Imports System.ComponentModel
Imports MicroFour.StrataFrame.Business

<ToolboxItem(True)> Public Class CustomersDataSourceBBS
    Inherits BusinessBindingSource(Of CustomersBO)

End Class
