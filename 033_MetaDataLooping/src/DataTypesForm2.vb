' Lists the columns of the "DataTypes" table in an Access database two ways and compares them.
' ADOX reads the catalog over an ADODB connection, and ADODataType turns each numeric ADO type
' code into its constant name. The OleDb adapter then fills the dataset so each column's .NET type
' can be read. Button2_Click writes both lists to debug output. ShowDataTypeComparison pairs them
' by position in a string array, and DisplayTwoDArray shows that array in a message box.
Option Explicit On 
Partial Public Class DataTypesForm2

    Private objCatalog As ADOX.Catalog

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim adoConnection As ADODB.Connection, objADOX As ADOX.Catalog
        Dim adoColumn As ADOX.Column
        Dim column As System.Data.DataColumn
        '
        ' fill a connection object with the connection to ADO
        adoConnection = New ADODB.Connection()
        adoConnection.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\pawvbnet\MetaDataLooping\bin\dbDataTypes.mdb;", _
                        "Admin", "")
        ' create ADO catalog object (part of ADOX)
        objADOX = New ADOX.Catalog()
        Try
            ' The catalog reads its schema through this open connection, so the connection must be
            ' opened before this assignment.
            objADOX.ActiveConnection = adoConnection
            '
            Dim strColumn As String
            For Each adoColumn In objADOX.Tables.Item("DataTypes").Columns
                strColumn = adoColumn.Name & "; " & ADODataType(CStr(adoColumn.Type))
                Debug.WriteLine(strColumn)
            Next
            OleDbDataAdapter1.Fill(DsDataTypes1, "DataTypes")
            For Each column In DsDataTypes1.Tables("DataTypes").Columns
                strColumn = column.ColumnName & ", " & column.DataType.ToString()
                Debug.WriteLine(strColumn)
            Next
        Finally
            ' Closing in Finally releases the connection even when the table lookup or the fill
            ' throws.
            adoConnection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The code arrives as a string, and each Case compares it with an integer, so "202" matches
    ''' Case 202 and returns "adVarWChar"; any code not listed falls to Case Else.
    ''' </summary>
    Public Function ADODataType(ByVal intType As String) As String
        Select Case intType ' convert the integer type to name of ADO constant
            ' since it comes as the integer equivalent constant
            Case 2 ' adSmallint
                Return "adSmallint"
            Case 3 ' adInteger
                Return "adInteger"
            Case 4
                Return "adSingle"
            Case 5 ' adDouble
                Return "adDouble"
            Case 6 ' adCurrency
                Return "adCurrency"
            Case 7 ' adDate
                Return "adDate"
            Case 11 ' adBoolean
                Return "adBoolean"
            Case 17 ' adUnsignedTinyInt
                Return "adUnsignedTinyInt"
            Case 72 ' adGuid
                Return "adGuid"
            Case 130
                Return "adWChar"
            Case 131
                Return "adNumeric"
            Case 202
                Return "adVarWChar"
            Case 203 ' adLongVarWChar
                Return "adLongVarWChar"
            Case 205 ' adLongVarBinary
                Return "adLongVarBinary"
            Case Else
                Return "Unspecified ADO type number"
        End Select
    End Function
    Public Sub ShowDataTypeComparison()
        Dim adoConnection As ADODB.Connection, objADOX As ADOX.Catalog
        Dim adoColumn As ADOX.Column
        Dim column As System.Data.DataColumn
        ' This array has 15 rows and 3 columns: name, ADO type and .NET type. A table with more
        ' than 15 columns makes the row index run past the bounds and throw.
        Dim ary(14, 2) As String
        Dim intCount, intCount2 As Integer
        '
        ' fill a connection object with the connection to ADO
        adoConnection = New ADODB.Connection()
        adoConnection.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\pawvbnet\MetaDataLooping\bin\dbDataTypes.mdb;", _
                        "Admin", "")
        ' create ADO catalog object (part of ADOX)
        objADOX = New ADOX.Catalog()
        objADOX.ActiveConnection = adoConnection
        '
        For Each adoColumn In objADOX.Tables.Item("DataTypes").Columns
            ' fill two dim array with column information
            ary(intCount, intCount2) = adoColumn.Name
            ary(intCount, intCount2 + 1) = ADODataType(CStr(adoColumn.Type))
            intCount += 1
        Next
        OleDbDataAdapter1.Fill(DsDataTypes1, "DataTypes")
        ' The index is reset so each .NET type lands in the row filled by the ADOX loop; this
        ' holds only if both enumerations return the columns in the same order.
        intCount = 0
        For Each column In DsDataTypes1.Tables("DataTypes").Columns
            ary(intCount, 2) = column.DataType.ToString()
            intCount += 1
        Next
        adoConnection.Close()
        DisplayTwoDArray(ary)
    End Sub
    Public Sub DisplayTwoDArray(ByVal ary_int As Array)
        Dim intCount, intCount2 As Integer
        Dim strMessage As String
        '
        For intCount = 0 To ary_int.GetUpperBound(0)
            For intCount2 = 0 To ary_int.GetUpperBound(1)
                ' Each cell is appended as "Column(n): value, ", and unfilled rows show empty
                ' values.
                strMessage &= "Column(" & intCount2.ToString & "): " & ary_int(intCount, intCount2) & ", "
            Next
            ' This drops the row's trailing ", " and ends the row with a carriage return.
            strMessage = Mid(strMessage, 1, strMessage.Length - 2) & vbCr
        Next
        MsgBox(strMessage)
    End Sub
End Class
