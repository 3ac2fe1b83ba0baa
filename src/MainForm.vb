''' <summary>
''' Runs the main window with visual styles and, when it loads, fills its CustomersBO1 component
''' through FillTop100.
''' </summary>
Public Class MainForm

    <System.STAThread()> _
    Public Shared Sub Main()
        Application.EnableVisualStyles()
        Application.Run(New MainForm())
    End Sub

    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.CustomersBO1.FillTop100()
    End Sub

End Class
