Imports MetaDataLooping

''' <summary>033 over 029's DsDataTypes.</summary>
Public Class MetaDataLoopingTests
    <Fact>
    Public Sub ListTablesShowsOnlyTheUserTables()
        Using boxes As New Dialogs(), form As New Form1()
            form.Show()
            Dialogs.Click(form, "Button1")
            ' A heading and a blank line come first, then each table name followed by vbCr: eight
            ' names in all. The box title is checked separately.
            Assert.Equal("The user-defined table names are:" & vbCr & vbCr & "Categories" & vbCr & "Customers" & vbCr & "Employees" & vbCr &
                         "Order Details" & vbCr & "Orders" & vbCr & "Products" & vbCr & "Shippers" & vbCr & "VBDotNetShippers" & vbCr, boxes.Shown(0))
            Assert.Equal("From Chapter 3", boxes.Titles(0))
        End Using
    End Sub

    <Fact>
    Public Sub ListDataTypesWritesTheCategoriesColumnsAdoTypes()
        Using form As New Form1()
            form.Show()
            ' DebugLines returns the debug output written during the click. Each line pairs a
            ' Categories column name with a numeric type code.
            Assert.Equal({"CategoryID; 3", "CategoryName; 202", "Description; 203", "Picture; 205"}, Dialogs.DebugLines(Sub() Dialogs.Click(form, "Button2")))
        End Using
    End Sub

    <Fact>
    Public Sub ListDataTypeNamesWritesTheAdoThenTheDotNetTypes()
        Using form As New Form1()
            form.Show()
            Dim lines As String() = Dialogs.DebugLines(Sub() Dialogs.Click(form, "Button3"))
            ' There are thirty lines: fifteen types with ADO names first, then the same fifteen
            ' with .NET names, which is why the second half starts at Skip(15).
            Assert.Equal(30, lines.Length)
            Assert.Equal({"autonumber; adInteger", "byte; adUnsignedTinyInt", "currency; adCurrency"}, lines.Take(3))
            ' Index 11 is the twelfth ADO line; index 29, checked below, is the last .NET line.
            Assert.Equal("replicationid; adGuid", lines(11))
            Assert.Equal({"autonumber, System.Int32", "byte, System.Byte"}, lines.Skip(15).Take(2))
            Assert.Equal("yesno, System.Boolean", lines(29))
        End Using
    End Sub

    <Fact>
    Public Sub ComparisonPairsEachColumnsAdoAndDotNetType()
        Using boxes As New Dialogs(), form As New Form1()
            form.Show()
            Dialogs.Click(form, "Button4")
            ' Rows are separated by vbCr. RemoveEmptyEntries drops the empty piece after the
            ' trailing vbCr, leaving one row per type, fifteen in all.
            Dim rows As String() = boxes.Shown(0).Split({vbCr}, StringSplitOptions.RemoveEmptyEntries)
            Assert.Equal(15, rows.Length)
            Assert.Equal("Column(0): autonumber, Column(1): adInteger, Column(2): System.Int32", rows(0))
            Assert.Equal("Column(0): single, Column(1): adSingle, Column(2): System.Single", rows(12))
            Assert.Equal("Column(0): text, Column(1): adVarWChar, Column(2): System.String", rows(13))
        End Using
    End Sub
End Class
