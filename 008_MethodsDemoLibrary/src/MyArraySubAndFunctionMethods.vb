Imports System.Data.OleDb
Imports ADODB
Public Class MyArraySubAndFunctionMethods

    ''' <summary>
    ''' Holds the chosen column's values, one per row, in recordset order; only the constructor
    ''' fills it.
    ''' </summary>
    Private ary_obj1() As Object
    ''' <summary>
    ''' Next free slot while loading; after construction it equals the number of rows read.
    ''' </summary>
    Private My_int1 As Integer


    Sub New(ByVal TblName As String, ByVal ColNumber As Integer)
        Dim MyCon As ADODB.Connection = New ADODB.Connection()
        Dim MyRs As ADODB.Recordset = New ADODB.Recordset()
        MyCon.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\Program Files\Microsoft Office\Office10\Samples\Northwind.mdb;", "Admin")
        With MyRs
            .ActiveConnection = MyCon
            ' A keyset cursor reports the real row count, which the ReDim below needs to size the
            ' array.
            .Open(TblName, , ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic)
        End With
        ' The upper bound is the count minus one, so 3 rows give slots 0 to 2, and an empty table
        ' gives an empty array.
        ReDim ary_obj1(MyRs.RecordCount - 1)
        While Not (MyRs.EOF)
            ' ColNumber picks the column by zero-based position, not by name.
            ary_obj1(My_int1) = MyRs.Fields(ColNumber).Value
            My_int1 += 1
            MyRs.MoveNext()
        End While
        MyRs.Close()
        MyCon.Close()

    End Sub
    ReadOnly Property MyArrayLength() As Integer
        Get
            Return ary_obj1.GetLength(0)
        End Get

    End Property
    Property MyArrayFirst() As Object
        Get
            ' Index 0 needs at least one row; the setter changes only the in-memory copy, not the
            ' table.
            Return ary_obj1(0)
        End Get
        Set(ByVal Value As Object)
            ary_obj1(0) = Value
        End Set
    End Property
    ReadOnly Property MyArrayLast() As Object
        Get
            ' GetUpperBound gives the last index, for example 2 for three rows.
            Return ary_obj1(ary_obj1.GetUpperBound(0))
        End Get
    End Property
    Sub ChangeShippersName(ByVal NewName As String, ByVal TargetID As Integer)
        Dim MyCon As ADODB.Connection = New ADODB.Connection()
        MyCon.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\Program Files\Microsoft Office\Office10\Samples\Northwind.mdb;", "Admin")
        ' Doubling apostrophes keeps a name like O'Hara inside the SQL string literal.
        Dim QueryString As String = "UPDATE Shippers SET CompanyName = '" & Replace(NewName, "'", "''") & "' " & _
                                    "WHERE ShipperID=" & TargetID.ToString
        Dim QueryConfirmation As String = "Are you sure that you want to execute this?" & vbCr _
                                          & QueryString
        ' The update runs only when the user answers Yes; the connection closes either way.
        If MsgBoxResult.Yes = MsgBox(QueryConfirmation, MsgBoxStyle.YesNo) Then
            MyCon.Execute(QueryString)
        End If
        MyCon.Close()

    End Sub
    ''' <summary>
    ''' Shared, so it needs no instance and opens its own connection.
    ''' </summary>
    Shared Function TotalOrder(ByVal OrderID As Integer) As Decimal
        Dim MyCon As ADODB.Connection = New ADODB.Connection()
        Dim MyRS As ADODB.Recordset = New ADODB.Recordset()
        MyCon.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\Program Files\Microsoft Office\Office10\Samples\Northwind.mdb;", "Admin")
        Dim Discount, UnitPrice, LineTotal, OrderTotal As Decimal
        Dim Quantity As Integer
        Dim QueryString As String = "SELECT * FROM [Order Details] WHERE OrderID =" & OrderID.ToString
        With MyRS
            .ActiveConnection = MyCon
            .Open(QueryString, , ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            Try
                While Not (.EOF)
                    Quantity = .Fields("Quantity").Value
                    UnitPrice = .Fields("UnitPrice").Value
                    Discount = .Fields("Discount").Value
                    ' For example, 10 units at 14.00 with Discount 0.2 give 10 × 14 × 0.8 = 112.
                    LineTotal = Quantity * UnitPrice * (1 - Discount)
                    OrderTotal += LineTotal
                    .MoveNext()
                End While
            Finally
                .Close()
                MyCon.Close()
            End Try
        End With
        ' An order with no detail rows returns zero.
        Return OrderTotal
    End Function

End Class
