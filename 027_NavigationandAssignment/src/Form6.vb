Public Class Form6

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    'loads the grid from the data source the user picked
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If RadioButton1.Checked Then
            DsSalesbyCategory1.Clear()
            OleDbDataAdapter1.Fill(DsSalesbyCategory1, "Sales by Category")
            DataGrid1.DataSource = DsSalesbyCategory1.Tables("Sales by Category")
        ElseIf RadioButton2.Checked Then
            DsSalesbyCategory19981.Clear()
            OleDbDataAdapter2.Fill(DsSalesbyCategory19981, "Sales by Category 1998")
            DataGrid1.DataSource = DsSalesbyCategory19981.Tables("Sales by Category 1998")
        Else
            DataSet1.Clear()
            OleDbDataAdapter3.Fill(DataSet1, "Categories")
            DataGrid1.DataSource = DataSet1.Tables("Categories")
        End If
    End Sub
End Class
