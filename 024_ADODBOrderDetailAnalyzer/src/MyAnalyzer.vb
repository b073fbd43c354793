' Sums the discounted value of one order's detail rows and stores their row count, which
' OrderLineItems returns after TotalOrder has run.
Option Strict On
Imports ADODB

Public Class MyAnalyzer

    ''' <summary>
    ''' Row count from the last TotalOrder call that finished, or zero before any call.
    ''' </summary>
    Private m_count As Byte

    Public Overridable Function TotalOrder(ByVal OrderID As Integer) As Decimal
        Dim Cn As New ADODB.Connection
        Dim Rs As New ADODB.Recordset
        Dim strSQL As String
        Dim decDiscount As Decimal
        Dim decTotal As Decimal
        Dim decPrice As Decimal
        Dim intQty As Integer
        Dim byteCounter As Byte

        Cn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\Program Files\Microsoft Office\Office10\Samples\Northwind.mdb;", "Admin", "")

        strSQL = _
            "SELECT * FROM [Order Details] " & _
            "WHERE OrderID =" & OrderID.ToString()

        Rs.ActiveConnection = Cn
        Rs.Open(strSQL, , ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

        Try
            Do While Not Rs.EOF
                intQty = CInt(Rs.Fields("Quantity").Value)
                decPrice = CDec(Rs.Fields("UnitPrice").Value)
                decDiscount = CDec(Rs.Fields("Discount").Value)
                ' For example, 10 units at 2.50 with discount 0.2 add 10 × 2.50 × 0.8 = 20.
                decTotal = decTotal + (intQty * decPrice) * (1 - decDiscount)
                ' An order with more than 255 rows overflows this Byte.
                byteCounter += CByte(1)
                Rs.MoveNext()
            Loop
        Finally
            ' These close calls run even when reading or converting a field throws.
            Rs.Close()
            Cn.Close()
        End Try

        ' A call that throws leaves the previous count in place.
        Me.m_count = byteCounter
        Return decTotal
    End Function

    Public ReadOnly Property OrderLineItems() As Byte
        Get
            Return m_count
        End Get
    End Property

End Class
