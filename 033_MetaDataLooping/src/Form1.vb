Imports System
Imports System.Data
Imports System.Data.OleDb
Imports ADODB
Imports ADOX
Imports System.Diagnostics
Imports System.Windows.Forms

Partial Public Class Form1
	Inherits System.Windows.Forms.Form

	<System.STAThread()> Public Shared Sub Main()
		System.Windows.Forms.Application.Run(New Form1)
	End Sub

	Private cat1 As ADOX.Catalog = New ADOX.CatalogClass
	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

	End Sub

	''' <summary>
	''' Button1 and Button2 rely on cat1 having the connection set here.
	''' </summary>
	Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Dim CN1 As New ADODB.Connection

		'Open a connection to the Northwind database (Comment out the following statement if you
		' are not using the Northwind database):
		CN1.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data " & _
			 "Source=C:\Program Files\Microsoft Office\Office10\Samples\Northwind.mdb;", "Admin", "", -1)

		' Open the Catalog.
		cat1.ActiveConnection = CN1
	End Sub

	Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
		Dim strOutput As String
		strOutput = "The user-defined table names are:" & StrDup(2, Chr(13))

		Dim tb1 As ADOX.Table
		For Each tb1 In cat1.Tables
			' Only plain user tables pass. System tables, views and other kinds report a
			' different Type string.
			If tb1.Type = "TABLE" Then
				strOutput = strOutput & tb1.Name & Chr(13)
			End If
		Next tb1

		MessageBox.Show(strOutput, "From Chapter 3", MessageBoxButtons.OK)
	End Sub

	Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
		Dim col1 As ADOX.Column
		Dim strOutput As String
		For Each col1 In cat1.Tables("Categories").Columns
			' The line is assigned, not appended, so each column is written on its own.
			strOutput = col1.Name & "; " & col1.Type & Chr(13)
			Debug.WriteLine(strOutput)
		Next

	End Sub

	Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
		Dim CN1 As New ADODB.Connection
		' This local catalog hides the form's cat1, so this handler reads dbDataTypes.mdb
		' rather than the database opened at load.
		Dim cat1 As New ADOX.Catalog

		CN1.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data " & _
			 "Source=C:\pawvbnet\MetaDataLooping\bin\dbDataTypes.mdb;", "Admin", "", -1)

		cat1.ActiveConnection = CN1

		'Show each ADO data type in the DataTypes table
		Dim strOutput As String
		Dim col1 As ADOX.Column
		For Each col1 In cat1.Tables("DataTypes").Columns
			strOutput = col1.Name & "; " & ADODataType(col1.Type)
			Debug.WriteLine(strOutput)
		Next
		CN1.Close()

		'Filling the dataset uses the data type code for the DataTable columns
		OleDbDataAdapter1.Fill(DsDataTypes1, "DataTypes")

		Dim col2 As DataColumn
		For Each col2 In DsDataTypes1.Tables("DataTypes").Columns
			strOutput = col2.ColumnName & ", " & col2.DataType.ToString
			Debug.WriteLine(strOutput)
		Next col2

	End Sub

	''' <summary>
	''' The cases match numeric text because callers pass the ADOX type enum converted to a
	''' string, such as "3" for adInteger.
	''' </summary>
	Function ADODataType(ByVal intType As String) As String
		Select Case intType
			Case "2"			'adSmallInt 
				Return "adSmallint"
			Case "3"			'adInteger 
				Return "adInteger"
			Case "4"			'adSingle 
				Return "adSingle"
			Case "5"			'adDouble 
				Return "adDouble"
			Case "6"			'adCurrency 
				Return "adCurrency"
			Case "7"			'adDate 
				Return "adDate"
			Case "11"			'adBoolean 
				Return "adBoolean"
			Case "17"			'adUnsignedTinyInt 
				Return "adUnsignedTinyInt"
			Case "72"			'adGuid 
				Return "adGuid"
			Case "130"		'adWChar 
				Return "adWChar"
			Case "131"		'adNumeric 
				Return "adNumeric"
			Case "202"		'adVarWChar 
				Return "adVarWChar"
			Case "203"		'adLongVarWChar 
				Return "adLongVarWChar"
			Case "205"		'adLongVarBinary 
				Return "adLongVarBinary"
			' Type codes not listed still give a row rather than an error.
			Case Else
				Return "Unspecified ADO type number"
		End Select
	End Function

	Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
		Dim CN1 As New ADODB.Connection
		Dim cat1 As New ADOX.Catalog
		' Bounds are inclusive, so this holds 15 rows by 3 columns, one row per column of
		' DataTypes. A table with more than 15 columns would overflow the first index.
		Dim InfoArray(14, 2) As String

		CN1.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data " & _
			 "Source=C:\pawvbnet\MetaDataLooping\bin\dbDataTypes.mdb;", "Admin", "", -1)

		Try
			cat1.ActiveConnection = CN1

			'Create a two-dimensional array to hold the ADO and native ADO.NET data types
			Dim col1 As ADOX.Column
			Dim i As Integer
			For Each col1 In cat1.Tables("DataTypes").Columns
				InfoArray(i, 0) = col1.Name
				InfoArray(i, 1) = ADODataType(col1.Type)
				i += 1
			Next

			'Complete the array by filling the third column of the array
			'with the ADO.NET native data type values
			OleDbDataAdapter1.Fill(DsDataTypes1, "DataTypes")
			' Rows pair ADOX columns with dataset columns by position only, so both loops must
			' list the columns in the same order.
			i = 0
			Dim col2 As DataColumn
			For Each col2 In DsDataTypes1.Tables("DataTypes").Columns
				InfoArray(i, 2) = col2.DataType.ToString
				i += 1
			Next col2
		Finally
			CN1.Close()
		End Try

		DisplayTwoDArray(InfoArray)

	End Sub

	''' <summary>
	''' The array must have two dimensions, because GetUpperBound(1) is read for every row.
	''' </summary>
	Sub DisplayTwoDArray(ByVal ary_int As System.Array)
		' This procedure displays a two-dimensional array of any
		' size, one line per row of the array
		Dim int_row As Integer
		Dim int_column As Integer
		Dim str_result As String

		For int_row = 0 To ary_int.GetUpperBound(0)
			For int_column = 0 To ary_int.GetUpperBound(1)
				str_result = str_result & "Column(" & _
					 int_column.ToString & "): " & _
					 ary_int(int_row, int_column) & ", "
			Next
			' Strip the last comma off of the end of row of results, and
			' append a newline instead
			str_result = Mid(str_result, 1, str_result.Length - 2) & Chr(13)
		Next

		' What could be simpler than displaying the result of the method?
		MsgBox(str_result)
	End Sub
End Class
