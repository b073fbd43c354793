Partial Class DataTypesForm2
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    Private components As System.ComponentModel.IContainer
    Private Button1 As System.Windows.Forms.Button
    Private DsDataTypes1 As DsDataTypes
    Private OleDbDataAdapter1 As System.Data.OleDb.OleDbDataAdapter
    Private OleDbConnection1 As System.Data.OleDb.OleDbConnection
    Private OleDbInsertCommand1 As System.Data.OleDb.OleDbCommand
    Private OleDbSelectCommand1 As System.Data.OleDb.OleDbCommand
    Private Button2 As System.Windows.Forms.Button
    Private Button3 As System.Windows.Forms.Button
    Private Button4 As System.Windows.Forms.Button

    Private Sub InitializeComponent()
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.OleDbSelectCommand1 = New System.Data.OleDb.OleDbCommand
        Me.OleDbConnection1 = New System.Data.OleDb.OleDbConnection
        Me.OleDbInsertCommand1 = New System.Data.OleDb.OleDbCommand
        Me.OleDbDataAdapter1 = New System.Data.OleDb.OleDbDataAdapter
        Me.DsDataTypes1 = New MetaDataLooping.DsDataTypes
        Me.Button4 = New System.Windows.Forms.Button
        CType(Me.DsDataTypes1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(56, 32)
        Me.Button1.Name = "Button1"
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "List Tables"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(56, 64)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(96, 23)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "List Data Types"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(56, 94)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(128, 23)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "List Data Type Names"
        '
        'OleDbSelectCommand1
        '
        Me.OleDbSelectCommand1.CommandText = "SELECT autonumber, [byte], [currency], [datetime], decimal, double, hyperlink, i" & _
        "nteger, longinteger, [memo], [oleobject], replicationid, [single], [text], [yesn" & _
        "o] FROM DataTypes"
        Me.OleDbSelectCommand1.Connection = Me.OleDbConnection1
        '
        'OleDbConnection1
        '
        Me.OleDbConnection1.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Password="""";User ID=Admin;Data Source=C:\pawvbn" & _
        "et\MetaDataLooping\bin\dbDataTypes.mdb;Mode=Share Deny None;Extended Properties="""";" & _
        "Jet OLEDB:System database="""";Jet OLEDB:Registry Path="""";Jet OLEDB:Database Password=" & _
        """"";Jet OLEDB:Engine Type=5;Jet OLEDB:Database Locking Mode=1;Jet OLEDB:Global Part" & _
        "ial Bulk Ops=2;Jet OLEDB:Global Bulk Transactions=1;Jet OLEDB:New Database Passwo" & _
        "rd="""";Jet OLEDB:Create System Database=False;Jet OLEDB:Encrypt Database=False;Jet " & _
        "OLEDB:Don't Copy Locale on Compact=False;Jet OLEDB:Compact Without Replica Repair" & _
        "=False;Jet OLEDB:SFP=False"
        '
        'OleDbInsertCommand1
        '
        Me.OleDbInsertCommand1.CommandText = "INSERT INTO DataTypes([byte], [currency], [datetime], decimal, double, hyperlink, " & _
        "integer, longinteger, [memo], [oleobject], replicationid, [single], [text], [yesn" & _
        "o]) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
        Me.OleDbInsertCommand1.Connection = Me.OleDbConnection1
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("byte", System.Data.OleDb.OleDbType.UnsignedTinyInt, 0, System.Data.ParameterDirection.Input, False, CType(3, Byte), CType(0, Byte), "byte", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("currency", System.Data.OleDb.OleDbType.Currency, 0, System.Data.ParameterDirection.Input, False, CType(19, Byte), CType(0, Byte), "currency", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("datetime", System.Data.OleDb.OleDbType.[Date], 0, "datetime"))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("decimal", System.Data.OleDb.OleDbType.Decimal, 0, System.Data.ParameterDirection.Input, False, CType(18, Byte), CType(0, Byte), "decimal", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("double", System.Data.OleDb.OleDbType.[Double], 0, System.Data.ParameterDirection.Input, False, CType(15, Byte), CType(0, Byte), "double", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("hyperlink", System.Data.OleDb.OleDbType.VarWChar, 0, "hyperlink"))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("integer", System.Data.OleDb.OleDbType.SmallInt, 0, System.Data.ParameterDirection.Input, False, CType(5, Byte), CType(0, Byte), "integer", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("longinteger", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "longinteger", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("memo", System.Data.OleDb.OleDbType.VarWChar, 0, "memo"))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("oleobject", System.Data.OleDb.OleDbType.VarBinary, 0, "oleobject"))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("replicationid", System.Data.OleDb.OleDbType.Guid, 0, "replicationid"))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("single", System.Data.OleDb.OleDbType.[Single], 0, System.Data.ParameterDirection.Input, False, CType(7, Byte), CType(0, Byte), "single", System.Data.DataRowVersion.Current, Nothing))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("text", System.Data.OleDb.OleDbType.VarWChar, 50, "text"))
        Me.OleDbInsertCommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("yesno", System.Data.OleDb.OleDbType.Boolean, 2, "yesno"))
        '
        'OleDbDataAdapter1
        '
        Me.OleDbDataAdapter1.InsertCommand = Me.OleDbInsertCommand1
        Me.OleDbDataAdapter1.SelectCommand = Me.OleDbSelectCommand1
        Me.OleDbDataAdapter1.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "DataTypes", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("text", "text"), New System.Data.Common.DataColumnMapping("memo", "memo"), New System.Data.Common.DataColumnMapping("byte", "byte"), New System.Data.Common.DataColumnMapping("integer", "integer"), New System.Data.Common.DataColumnMapping("longinteger", "longinteger"), New System.Data.Common.DataColumnMapping("single", "single"), New System.Data.Common.DataColumnMapping("double", "double"), New System.Data.Common.DataColumnMapping("replicationid", "replicationid"), New System.Data.Common.DataColumnMapping("decimal", "decimal"), New System.Data.Common.DataColumnMapping("datetime", "datetime"), New System.Data.Common.DataColumnMapping("currency", "currency"), New System.Data.Common.DataColumnMapping("autonumber", "autonumber"), New System.Data.Common.DataColumnMapping("yesno", "yesno"), New System.Data.Common.DataColumnMapping("oleobject", "oleobject"), New System.Data.Common.DataColumnMapping("hyperlink", "hyperlink")})})
        '
        'DsDataTypes1
        '
        Me.DsDataTypes1.DataSetName = "DsDataTypes"
        Me.DsDataTypes1.Locale = New System.Globalization.CultureInfo("en-US")
        Me.DsDataTypes1.Namespace = "http://www.tempuri.org/DsDataTypes.xsd"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(56, 125)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(160, 23)
        Me.Button4.TabIndex = 3
        Me.Button4.Text = "Show Data Type Comparison"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(292, 273)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Button4, Me.Button3, Me.Button2, Me.Button1})
        Me.Name = "Form1"
        Me.Text = "Form1"
        CType(Me.DsDataTypes1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub


#End Region
End Class
