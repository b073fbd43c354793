Option Explicit On

Imports System.Data.OleDb

Public Class DataTypesForm3
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Shared Sub Main()
        System.Windows.Forms.Application.Run(New Form1)
    End Sub

#End Region

    Dim cat As ADOX.Catalog

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'This sub displays the field names on the Immediate Window

        Dim cat As ADOX.Catalog
        Dim cn As ADODB.Connection
        cn = New ADODB.Connection
        cat = New ADOX.Catalog
        ' The Jet 4.0 provider is 32-bit only, so this must run as an x86 process.
        cn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + _
            "C:\bravelio\MetaDataLooping\bin\dbDataTypes.mdb;", "Admin", "")

        ' The catalog reads table metadata through this open connection, so Tables is only usable
        ' after this assignment.
        cat.ActiveConnection = cn

        'Get the columns of the DataTypes table
        Dim tbl As ADOX.Table
        tbl = cat.Tables("DataTypes")

        Dim col As ADOX.Column
        Dim str As String

        For Each col In tbl.Columns
            'Call the function ADODataType which displays
            'the ADO data type
            str = col.Name & "; " & _
                ADODataType(col.Type)
            Debug.WriteLine(str)
        Next
        cn.Close()

        'This is a test. Create a dataset using a 
        'dataset designed in Design Mode called DsDataTypes1
        'NOTE: the dataset selects all the columns
        OleDbDataAdapter1.Fill(DsDataTypes1, "DataTypes")

        'Alternatively, one can use the dataset designer
        'to build a new dataset. One of the options is to
        'include all columns automatically.

        'Just print them out, so we can compare the two
        Dim dColumn As DataColumn
        ' This table name exists because Fill was given "DataTypes", which also matches the
        ' adapter's table mapping.
        For Each dColumn In DsDataTypes1.Tables("DataTypes").Columns
            'Display the column name and type
            str = dColumn.ColumnName & ", " & _
                dColumn.DataType.ToString
            Debug.WriteLine(str)
        Next


    End Sub

    ''' <summary>
    ''' col.Type arrives as the enum's number in text, so each Case compares against CStr of an enum
    ''' value rather than the enum itself. Any type not listed falls to Case Else.
    ''' </summary>
    Function ADODataType(ByVal intType As String) As String
        Select Case intType
            Case CStr(ADODB.DataTypeEnum.adSmallInt)
                Return "adSmallint"
            Case CStr(ADODB.DataTypeEnum.adInteger)
                Return "adInteger"
            Case CStr(ADODB.DataTypeEnum.adSingle)
                Return "adSingle"
            Case CStr(ADODB.DataTypeEnum.adDouble)
                Return "adDouble"
            Case CStr(ADODB.DataTypeEnum.adCurrency)
                Return "adCurrency"
            Case CStr(ADODB.DataTypeEnum.adDate)
                Return "adDate"
            Case CStr(ADODB.DataTypeEnum.adBoolean)
                Return "adBoolean"
            Case CStr(ADODB.DataTypeEnum.adUnsignedTinyInt)
                Return "adUnsignedTinyInt"
            Case CStr(ADODB.DataTypeEnum.adGUID)
                Return "adGuid"
            Case CStr(ADODB.DataTypeEnum.adWChar)
                Return "adWChar"
            Case CStr(ADODB.DataTypeEnum.adNumeric)
                Return "adNumeric"
            Case CStr(ADODB.DataTypeEnum.adVarWChar)
                Return "adVarWChar"
            Case CStr(ADODB.DataTypeEnum.adLongVarWChar)
                Return "adLongVarWChar"
            Case CStr(ADODB.DataTypeEnum.adLongVarBinary)
                Return "adLongVarBinary"
            Case Else
                ' Unlisted types still get a row, so the two lists keep the same length.
                Return "Unspecified ADO type number"
        End Select
    End Function

    ''' <summary>
    ''' Rows 0 to 14 hold fifteen columns, matching the select list. A sixteenth column would
    ''' overflow the array.
    ''' </summary>
    Sub Display2DArray(ByVal ary_int As Array)
        'We need to display two arrays, datacolumn type and
        'ado column type, so we need to build a 2D array
        Dim array2D(14, 2) As String

        Dim cat As ADOX.Catalog
        Dim cn As ADODB.Connection
        cn = New ADODB.Connection
        cat = New ADOX.Catalog
        cn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + _
            "C:\bravelio\MetaDataLooping\bin\dbDataTypes.mdb;", "Admin", "")

        cat.ActiveConnection = cn

        'Get the columns of the DataTypes table
        Dim tbl As ADOX.Table
        tbl = cat.Tables("DataTypes")

        Dim col As ADOX.Column
        Dim iCtr As Integer
        Dim jCtr As Integer

        iCtr = 0
        jCtr = 0
        For Each col In tbl.Columns
            'Call the function ADODataType which displays
            'the ADO data type and populate the array
            array2D(iCtr, jCtr) = col.Name
            ' jCtr stays 0, so column 0 holds the name and column 1 holds the ADO type.
            array2D(iCtr, jCtr + 1) = ADODataType(col.Type)
            iCtr += 1
        Next
        cn.Close()

        'This is a test. Create a dataset using a 
        'dataset designed in Design Mode called DsDataTypes1
        'NOTE: the dataset selects all the columns
        OleDbDataAdapter1.Fill(DsDataTypes1, "DataTypes")

        'Alternatively, one can use the dataset designer
        'to build a new dataset. One of the options is to
        'include all columns automatically.

        'Get the Data Column type and put it
        'into the third column of the array.
        Dim dColumn As DataColumn
        ' Rows are matched by position, which assumes ADOX and the dataset list the columns in the
        ' same order.
        iCtr = 0

        For Each dColumn In DsDataTypes1.Tables("DataTypes").Columns
            array2D(iCtr, 2) = dColumn.DataType.ToString
            iCtr += 1
        Next

        'Just display the array to see if it works
        Form1.DisplayTwoDArray(array2D)

    End Sub

End Class
