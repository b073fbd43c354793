Public Class Form4

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub Form4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        OleDbDataAdapter1.Fill(DsSalesbyCategory1, "Sales by Category")
        'the ComboBox shares the text boxes' position, so choosing a product moves them to its row
        ComboBox1.DataSource = DsSalesbyCategory1.Sales_by_Category
    End Sub
End Class
