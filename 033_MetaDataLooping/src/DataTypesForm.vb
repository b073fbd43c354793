' Lists the columns of the DataTypes table in a Jet database in two ways and compares them:
' through an ADOX catalog on an ADODB connection, and through the form's OleDbDataAdapter filling
' a DataSet. The first button writes both lists to the debug output. The second button stores each
' column's name, ADO type and .NET type in a 15-by-3 string array, matching the two sources by
' column position, and shows the array in a message box. ADODataType turns the numeric ADO type,
' passed as text, into its constant name.
Partial Public Class DataTypesForm

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim adocn As New ADODB.Connection
        Dim cat As New ADOX.Catalog
        Dim tb As ADOX.Table
        Dim col As ADOX.Column
        Dim colValue As String
        Dim dc As System.Data.DataColumn

        adocn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\pawvbnet\MetaDataLooping\bin\dbDataTypes.mdb;", "Admin", "", -1)
        Try
            ' The catalog must have an active connection before its Tables collection can be read.
            cat.ActiveConnection = adocn

            tb = cat.Tables("DataTypes") 'Select DataTable

            'loop thru columns to display column information
            For Each col In tb.Columns

                ' CStr turns the type enum into its number as text, so a type of 202 becomes "202"
                ' and prints as "adVarWChar".
                colValue = col.Name & "; " & ADODataType(CStr(col.Type))
                Debug.WriteLine(colValue)

            Next

            'try filling a dataset and loop thru again
            OleDbDataAdapter1.Fill(DsDataTypes1, "DataTypes")

            For Each dc In DsDataTypes1.Tables("DataTypes").Columns

                colValue = dc.ColumnName & ", " & dc.DataType.ToString
                Debug.WriteLine(colValue)

            Next
        Finally
            ' Closing the connection in Finally means it is closed even when the catalog lookup or
            ' the Fill call throws.
            adocn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' The match is on strings, so any number not listed gets the fallback text instead of raising
    ''' an error.
    ''' </summary>
    Public Function ADODataType(ByVal intType As String) As String

        Select Case intType

            Case "2"

                Return "adSmallint"

            Case "3"

                Return "adInteger"

            Case "4"

                Return "adSingle"

            Case "5"

                Return "adDouble"

            Case "6"

                Return "adCurrency"

            Case "7"

                Return "adDate"

            Case "11"

                Return "adBoolean"

            Case "17"

                Return "adUnsignedTinyInt"

            Case "72"

                Return "adGuid"

            Case "130"

                Return "adWChar"

            Case "131"

                Return "adNumeric"

            Case "202"

                Return "adVarWChar"

            Case "203"

                Return "adLongVarWChar"

            Case "205"

                Return "adLongVarBinary"

            Case Else

                Return "Unspecified ADO type number"

        End Select

    End Function

    Public Sub Button2_Click() Handles Button2.Click
        Dim adocn As New ADODB.Connection
        Dim cat As New ADOX.Catalog
        Dim tb As ADOX.Table
        Dim col As ADOX.Column
        Dim dc As System.Data.DataColumn
        ' The bounds 14 and 2 give 15 rows of three entries: name, ADO type and .NET type. A table
        ' with more than 15 columns would write past row 14 and throw, and unused rows stay
        ' Nothing.
        Dim aryCols(14, 2) As String
        Dim currentColNum As Integer
        ' currentColInfo is never changed, so the first loop fills only entries 0 and 1 of each
        ' row.
        Dim currentColInfo As Integer

        adocn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\pawvbnet\MetaDataLooping\bin\dbDataTypes.mdb;", "Admin", "", -1)
        Try
            cat.ActiveConnection = adocn

            tb = cat.Tables("DataTypes") 'Select DataTable

            'loop thru columns to fill array
            For Each col In tb.Columns

                aryCols(currentColNum, currentColInfo) = col.Name
                aryCols(currentColNum, currentColInfo + 1) = ADODataType(CStr(col.Type))

                currentColNum += 1

            Next

            'Fill dataset for VS data types
            OleDbDataAdapter1.Fill(DsDataTypes1, "DataTypes")

            ' The row counter is reset so the DataSet columns land on the same rows as the ADOX
            ' columns. Each row is correct only if both sources list the columns in the same
            ' order.
            currentColNum = 0
            For Each dc In DsDataTypes1.Tables("DataTypes").Columns

                aryCols(currentColNum, 2) = dc.DataType.ToString
                currentColNum += 1

            Next
        Finally
            adocn.Close()
        End Try

        DisplayTwoDArray(aryCols)

    End Sub

    Public Sub DisplayTwoDArray(ByVal ary_int As Array)

        Dim colStr As String
        Dim i As Integer
        Dim j As Integer

        For i = 0 To ary_int.GetUpperBound(0)

            For j = 0 To ary_int.GetUpperBound(1)

                ' Row entries that were never filled are Nothing, and concatenation treats them as
                ' empty text.
                colStr = colStr & "Column(" & j.ToString & "): " & CStr(ary_int(i, j)) & ", "

            Next

            ' This drops the trailing ", " and ends the row with a carriage return. For example,
            ' "Column(0): ID, Column(1): adInteger, Column(2): System.Int32, " loses its last two
            ' characters.
            colStr = Mid(colStr, 1, colStr.Length - 2) + Chr(13)

        Next

        MsgBox(colStr)

    End Sub

End Class
