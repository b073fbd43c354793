''' <summary>
''' Sums the discounted line-item amounts of one order from the Northwind Order Details table. Each
''' line with a discount of at least 0.2 raises HighDiscount before its amount is added, so handlers
''' run synchronously inside TotalOrder.
''' </summary>
Public Class LookAtHighDiscounts

    Public Event HighDiscount(ByVal ReturnOrderID As Integer, ByVal ProductID As Integer)

    Public Function TotalOrder(ByVal OrderID As Integer) As Decimal

        Dim DBConn As New ADODB.Connection
        Dim Sql As String
        Dim Total As Decimal
        Dim Disc As Decimal
        Dim Quantity As Integer
        Dim Price As Decimal
        Dim ProductID As Integer
        Dim RetOrderID As Integer

        Dim rs As New ADODB.Recordset

        'Note: Change the path to the database to match your system
        DBConn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\Program Files\Microsoft Office\Office10\Samples\Northwind.mdb;", "Admin", "")

        Sql = "SELECT * FROM [Order Details] WHERE OrderID =" & OrderID.ToString
        With rs
            .ActiveConnection = DBConn
            ' A forward-only, read-only cursor is enough because the loop reads each row once, in
            ' order.
            .Open(Sql, , ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        End With

        Try
            Do While Not rs.EOF
                RetOrderID = rs.Fields("OrderID").Value
                ProductID = rs.Fields("ProductID").Value
                Quantity = rs.Fields("Quantity").Value
                Price = rs.Fields("UnitPrice").Value
                Disc = rs.Fields("Discount").Value

                ' Discount is a fraction, so exactly 0.2 qualifies because of >=.
                If Disc >= 0.2 Then
                    RaiseEvent HighDiscount(RetOrderID, ProductID)
                End If

                ' For example, Quantity 10, Price 14 and Disc 0.2 add 112; an order with no rows
                ' returns 0.
                Total = Quantity * Price * (1 - Disc) + Total

                rs.MoveNext()
            Loop
        Finally
            ' These run even if a field conversion or an event handler throws.
            rs.Close()
            DBConn.Close()
        End Try

        Return Total

    End Function

End Class
