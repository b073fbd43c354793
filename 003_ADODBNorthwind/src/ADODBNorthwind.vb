' Computes figures from the Northwind sample Jet database through ADODB. MyADODBNorthwind
' overrides the base analyzer's order total with a discounted sum over [Order Details] rows. It
' also exposes the base-class total, a scaled total and a line-item count over an ID range. Rows
' opens a keyset recordset on Shippers or on a caller-named table and keeps it for RowCount and
' RowSource. Each method opens its own connection; the order methods close theirs before
' returning, while Rows leaves its connection open.
Imports ADODB

Public Class MyADODBNorthwind
    Inherits ADODBOrderDetailAnalyzer.MyAnalyzer

    Public Function MyTotalOrder(ByVal OrderID As Integer) As Decimal
        ' MyBase forces the base class's TotalOrder, so the override below is bypassed here.
        MyTotalOrder = MyBase.TotalOrder(OrderID)
    End Function

    Overrides Function TotalOrder(ByVal OrderID As Integer) As Decimal
        Dim cnn As New Connection
        Dim rst As New Recordset
        Dim strSQL As String
        Dim UnitPrice As Decimal
        Dim Discount As Decimal
        Dim sngTotal As Decimal
        Dim intQuantity As Integer

        cnn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\Program Files\Microsoft Office\Office10\Samples\Northwind.mdb;", "Admin", "", -1)

        strSQL = "SELECT * FROM [Order Details] " _
            & "WHERE OrderID =" & OrderID.ToString

        With rst
            .ActiveConnection = cnn
            ' A forward-only, read-only cursor is enough because each row is read once, in order.
            .Open(strSQL, , CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        End With

        Try
            While Not rst.EOF
                intQuantity = rst.Fields.Item("Quantity").Value
                UnitPrice = rst.Fields.Item("UnitPrice").Value
                Discount = rst.Fields.Item("Discount").Value
                ' Each line adds quantity × price × (1 − discount); for example, 10 units at 14.00
                ' with a 0.2 discount adds 112.00. With no matching rows the total stays 0.
                sngTotal = sngTotal + (intQuantity * UnitPrice * (1 - Discount))
                rst.MoveNext()
            End While
        Finally
            ' The Finally block closes the recordset and the connection even when a field read
            ' throws.
            rst.Close()
            cnn.Close()
        End Try

        Return sngTotal
    End Function

    Function MyPercentIncrease(ByVal OrderID As Integer, ByVal Percent As Double) As Decimal
        ' Multiplies the base-class total by Percent as given, so Percent 0.1 on a total of 200
        ' returns 20.
        MyPercentIncrease = MyTotalOrder(OrderID) * Percent
    End Function

    ReadOnly Property InheritedLineItems()
        Get
            ' Returns the base class's OrderLineItems member; the property has no declared type,
            ' so it yields Object.
            InheritedLineItems = MyBase.OrderLineItems
        End Get
    End Property

    ''' <summary>
    ''' Counts detail rows whose OrderID lies in the inclusive range; if FirstOrderID exceeds
    ''' SecondOrderID, no rows match and the count is 0.
    ''' </summary>
    Function OrderLineItems(ByVal FirstOrderID As Integer, ByVal SecondOrderID As Integer) As Integer
        Dim cnn As New Connection
        Dim rst As New Recordset
        Dim strSQL As String

        cnn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\Program Files\Microsoft Office\Office10\Samples\Northwind.mdb;", "Admin", "", -1)

        strSQL = "SELECT * FROM [Order Details] " _
            & "WHERE OrderID >=" & FirstOrderID.ToString _
            & " AND OrderID <=" & SecondOrderID.ToString

        With rst
            .ActiveConnection = cnn
            ' A keyset cursor makes RecordCount report the real row count; a forward-only cursor
            ' would report -1.
            .Open(strSQL, , CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockOptimistic)
        End With

        OrderLineItems = rst.RecordCount
        rst.Close()
        cnn.Close()
    End Function

End Class

Public Class Rows
    ''' <summary>
    ''' Shared by both constructors and both properties, this recordset stays open for the object's
    ''' lifetime.
    ''' </summary>
    Private rst1 As New Recordset

    Sub New()
        Dim cnn As New Connection
        Dim strSQL As String

        cnn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\Program Files\Microsoft Office\Office10\Samples\Northwind.mdb;", "Admin", "", -1)

        strSQL = "SELECT * FROM Shippers"

        With rst1
            .ActiveConnection = cnn
            .Open(strSQL, , CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockOptimistic)
        End With
    End Sub

    Sub New(ByVal RecordSourceName As String)
        Dim cnn As New Connection
        Dim strSQL As String

        cnn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\Program Files\Microsoft Office\Office10\Samples\Northwind.mdb;", "Admin", "", -1)

        ' The caller's name goes through TableReference before it is concatenated into the SQL.
        strSQL = "SELECT * FROM " & TableReference(RecordSourceName)

        With rst1
            .ActiveConnection = cnn
            .Open(strSQL, , CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockOptimistic)
        End With
    End Sub

    ''' <summary>
    ''' Bracketed names without inner brackets pass unchanged, and so do names made only of letters,
    ''' digits and underscores. Any other name is wrapped in brackets, so "Order Details" becomes
    ''' "[Order Details]" and Nothing becomes "[]". A stray bracket throws ArgumentException.
    ''' </summary>
    Private Shared Function TableReference(ByVal Name As String) As String
        Dim inner As String
        Dim ch As Char
        Dim plain As Boolean = True

        If Name Is Nothing Then Name = ""
        If Name.Length >= 2 AndAlso Name.StartsWith("[") AndAlso Name.EndsWith("]") Then
            inner = Name.Substring(1, Name.Length - 2)
            If inner.IndexOf("[") >= 0 OrElse inner.IndexOf("]") >= 0 Then
                Throw New ArgumentException("Invalid table name.", "RecordSourceName")
            End If
            Return Name
        End If
        If Name.IndexOf("[") >= 0 OrElse Name.IndexOf("]") >= 0 Then
            Throw New ArgumentException("Invalid table name.", "RecordSourceName")
        End If
        For Each ch In Name
            If Not (Char.IsLetterOrDigit(ch) OrElse ch = "_"c) Then
                plain = False
                Exit For
            End If
        Next
        If plain AndAlso Name.Length > 0 Then
            Return Name
        End If
        Return "[" & Name & "]"
    End Function

    ReadOnly Property RowCount() As Integer
        Get
            RowCount = rst1.RecordCount
        End Get
    End Property

    ReadOnly Property RowSource() As String
        Get
            ' Source returns the SQL text used to open the recordset, such as "SELECT * FROM
            ' Shippers".
            RowSource = rst1.Source
        End Get
    End Property
End Class
