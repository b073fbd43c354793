Partial Class Form6
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents DsSalesbyCategory1 As NavigationandAssignment.DsSalesbyCategory
    Friend WithEvents DsSalesbyCategory19981 As NavigationandAssignment.DsSalesbyCategory1998
    Friend WithEvents DataSet1 As System.Data.DataSet
    Friend WithEvents OleDbSelectCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbSelectCommand2 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbSelectCommand3 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDataAdapter1 As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents OleDbDataAdapter2 As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents OleDbDataAdapter3 As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents OleDbConnection1 As System.Data.OleDb.OleDbConnection

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Button1 = New System.Windows.Forms.Button
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.DataGrid1 = New System.Windows.Forms.DataGrid
        Me.OleDbSelectCommand1 = New System.Data.OleDb.OleDbCommand
        Me.OleDbSelectCommand2 = New System.Data.OleDb.OleDbCommand
        Me.OleDbSelectCommand3 = New System.Data.OleDb.OleDbCommand
        Me.OleDbConnection1 = New System.Data.OleDb.OleDbConnection
        Me.OleDbDataAdapter1 = New System.Data.OleDb.OleDbDataAdapter
        Me.OleDbDataAdapter2 = New System.Data.OleDb.OleDbDataAdapter
        Me.OleDbDataAdapter3 = New System.Data.OleDb.OleDbDataAdapter
        Me.DsSalesbyCategory1 = New NavigationandAssignment.DsSalesbyCategory
        Me.DsSalesbyCategory19981 = New NavigationandAssignment.DsSalesbyCategory1998
        Me.DataSet1 = New System.Data.DataSet
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsSalesbyCategory1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsSalesbyCategory19981, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(8, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Load Grid"
        '
        'RadioButton1
        '
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(97, 12)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(184, 24)
        Me.RadioButton1.TabIndex = 1
        Me.RadioButton1.Text = "Sales by Category"
        '
        'RadioButton2
        '
        Me.RadioButton2.Location = New System.Drawing.Point(97, 36)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(184, 24)
        Me.RadioButton2.TabIndex = 2
        Me.RadioButton2.Text = "Sales by Category 1998"
        '
        'RadioButton3
        '
        Me.RadioButton3.Location = New System.Drawing.Point(97, 60)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(184, 24)
        Me.RadioButton3.TabIndex = 3
        Me.RadioButton3.Text = "Categories"
        '
        'DataGrid1
        '
        Me.DataGrid1.DataMember = ""
        'an (empty) source from the start: Mono's DataGrid fails on losing focus without one
        Me.DataGrid1.DataSource = Me.DsSalesbyCategory1.Tables("Sales by Category")
        Me.DataGrid1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid1.Location = New System.Drawing.Point(0, 92)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.Size = New System.Drawing.Size(416, 200)
        Me.DataGrid1.TabIndex = 4
        '
        'OleDbSelectCommand1
        '
        Me.OleDbSelectCommand1.CommandText = "SELECT CategoryID, CategoryName, ProductName, ProductSales FROM [Sales by Category]"
        Me.OleDbSelectCommand1.Connection = Me.OleDbConnection1
        '
        'OleDbSelectCommand2
        '
        Me.OleDbSelectCommand2.CommandText = "SELECT CategoryID, CategoryName, ProductName, ProductSales FROM [Sales by Category 1998]"
        Me.OleDbSelectCommand2.Connection = Me.OleDbConnection1
        '
        'OleDbSelectCommand3
        '
        Me.OleDbSelectCommand3.CommandText = "SELECT CategoryID, CategoryName, Description FROM Categories"
        Me.OleDbSelectCommand3.Connection = Me.OleDbConnection1
        '
        'OleDbConnection1
        '
        Me.OleDbConnection1.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\Program Files\Microsoft Office\Office10\Samples\Northwind.mdb"
        '
        'OleDbDataAdapter1
        '
        Me.OleDbDataAdapter1.SelectCommand = Me.OleDbSelectCommand1
        Me.OleDbDataAdapter1.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "Sales by Category")})
        '
        'OleDbDataAdapter2
        '
        Me.OleDbDataAdapter2.SelectCommand = Me.OleDbSelectCommand2
        Me.OleDbDataAdapter2.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "Sales by Category 1998")})
        '
        'OleDbDataAdapter3
        '
        Me.OleDbDataAdapter3.SelectCommand = Me.OleDbSelectCommand3
        Me.OleDbDataAdapter3.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "Categories")})
        '
        'DsSalesbyCategory1
        '
        Me.DsSalesbyCategory1.DataSetName = "DsSalesbyCategory"
        Me.DsSalesbyCategory1.Locale = New System.Globalization.CultureInfo("en-US")
        '
        'DsSalesbyCategory19981
        '
        Me.DsSalesbyCategory19981.DataSetName = "DsSalesbyCategory1998"
        Me.DsSalesbyCategory19981.Locale = New System.Globalization.CultureInfo("en-US")
        '
        'DataSet1
        '
        Me.DataSet1.DataSetName = "NewDataSet"
        Me.DataSet1.Locale = New System.Globalization.CultureInfo("en-US")
        '
        'Form6
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(416, 292)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Button1, Me.RadioButton1, Me.RadioButton2, Me.RadioButton3, Me.DataGrid1})
        Me.Name = "Form6"
        Me.Text = "Add 1 of 3 Data Sources to DataGrid"
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsSalesbyCategory1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsSalesbyCategory19981, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
