Imports ADODB
Imports ADOX
Imports ADOX.DataTypeEnum

Public Class DataTypesForm4

    Public Shared Sub Main()
        Application.Run(New DataTypesForm4())
    End Sub 'Main

    'This lists the columns of a table in an MDB and the data type of each column by reading
    'the metadata from the source file itself, through an ADOX Catalog object, rather than
    'through a DataSet schema. ADOX works by querying the CATALOG of a data source, so the
    'same technique works for files whose tables and data types you don't know in advance.

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim cnConnection As New ADODB.Connection()
        Dim ctCatalog As New ADOX.Catalog()
        cnConnection.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\bravelio\MetaDataLooping\bin\dbDataTypes.mdb;", "Admin", "")
        ' The catalog reads tables only through this open connection, so it must be set before
        ' Tables is used.
        Try
            ctCatalog.ActiveConnection = cnConnection

            ' This throws if the file has no table of that name.
            Dim oTbl As ADOX.Table = ctCatalog.Tables("DataTypes")

            Dim oClmn As ADOX.Column
            For Each oClmn In oTbl.Columns
                ' CStr turns the enum into its number, so adInteger becomes "3", and ADODataType
                ' compares that string numerically against each constant.
                Dim msg As String = oClmn.Name & "; " & ADODataType(CStr(oClmn.Type))
                System.Diagnostics.Debug.WriteLine(msg)
            Next

            OleDbDataAdapter1.Fill(DsDataTypes1, "DataTypes")

            Dim dc As DataColumn
            For Each dc In DsDataTypes1.Tables("DataTypes").Columns
                Dim msg As String = dc.ColumnName & ", " & dc.DataType.ToString
                System.Diagnostics.Debug.WriteLine(msg)
            Next dc
        Finally
            cnConnection.Close()
        End Try

    End Sub

    'With ADOX, the data type of a column is a numeric value, so we need an "interpreter" of
    'the ADO data type values. This function returns the name of each ADO data type.
    Public Function ADODataType(ByVal intType As String) As String
        ' Types not listed here, such as big integers, fall to Case Else.
        Select Case intType
            Case adSmallint
                Return "adSmallint"
            Case adInteger
                Return "adInteger"
            Case adSingle
                Return "adSingle"
            Case adDouble
                Return "adDouble"
            Case adCurrency
                Return "adCurrency"
            Case adDate
                Return "adDate"
            Case adBoolean
                Return "adBoolean"
            Case adUnsignedTinyInt
                Return "adUnsignedTinyInt"
            Case adGuid
                Return "adGuid"
            Case adWChar
                Return "adWChar"
            Case adNumeric
                Return "adNumeric"
            Case adVarWChar
                Return "adVarWChar"
            Case adLongVarWChar
                Return "adLongVarWChar"
            Case adLongVarBinary
                Return "adLongVarBinary"
            Case Else
                Return "Unspecified ADO type number"
        End Select
    End Function 'ADODataType

    'Instead of writing each column name and data type to the Debug output, the values are
    'saved to an array, and the entire array is displayed after all the columns are iterated.

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Upper bounds 14 and 2 give 15 rows and 3 columns: name, ADO type name and .NET type. A
        ' table with more than 15 columns would run past row 14 and throw.
        Dim aryDataTypes(14, 2) As String
        Dim cnConnection As New ADODB.Connection()
        Dim ctCatalog As New ADOX.Catalog()
        cnConnection.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\bravelio\MetaDataLooping\bin\dbDataTypes.mdb;", "Admin", "")
        Try
            ctCatalog.ActiveConnection = cnConnection

            Dim oTbl As ADOX.Table = ctCatalog.Tables("DataTypes")

            Dim oClmn As ADOX.Column
            'I have to use an enumerator to access each of the columns in the table.

            Dim i As Integer
            For Each oClmn In oTbl.Columns
                aryDataTypes(i, 0) = oClmn.Name
                aryDataTypes(i, 1) = ADODataType(CStr(oClmn.type))
                i = i + 1
            Next
            OleDbDataAdapter1.Fill(DsDataTypes1, "DataTypes")

            Dim dc As DataColumn

            ' Restarting at 0 pairs the i-th DataSet column with the i-th ADOX column, so a row is
            ' right only when both collections list the columns in the same order.
            i = 0
            For Each dc In DsDataTypes1.Tables("DataTypes").Columns
                aryDataTypes(i, 2) = dc.DataType.ToString

                i = i + 1
            Next dc
        Finally
            cnConnection.Close()
        End Try

        DisplayTwoDArray(aryDataTypes)

    End Sub

    Public Sub DisplayTwoDArray(ByVal ary_int As System.Array)
        'This displays the array contents of ARY_INT as a message box with a string, by
        'wrapping loops within loops.
        Dim msg, strColumn As String
        Dim x, y As Integer
        ' Both bounds are inclusive, and rows never filled show empty cells.
        For x = 0 To ary_int.GetUpperBound(0)
            For y = 0 To ary_int.GetUpperBound(1)
                strColumn = "Column(" & y.ToString & "): " & ary_int(x, y) & ", "
                ' msg starts as Nothing, which concatenation treats as an empty string.
                msg += strColumn
            Next 'Column loop
            'Remove the trailing ", " of the row and end the row with Chr(13).
            msg = Mid(msg, 1, msg.Length - 2) + Chr(13)
        Next
        MsgBox(msg) 'I can display the array as one long string message on the screen.
    End Sub

End Class
