' Exercises types from the ADODBNorthwind library and shows each result in a message box. Every
' demo sub builds its own new MyADODBNorthwind or Rows object, so the subs share no state and need
' no call order. Main runs only OverloadedConstructor, passing "Categories"; nothing in this
' module calls the other subs.
Imports ADODBNorthwind

Module Module1

    ''' <summary>
    ''' Only the constructor demo runs, so the order-total and line-item subs stay idle unless a
    ''' call is added here.
    ''' </summary>
    Sub main()

        'Demonstrate overloaded constructor, should return the default and specified tables.
        OverloadedConstructor("Categories")

    End Sub

    Sub BaseMethod(ByVal OrderID As Integer)
        Dim x As New MyADODBNorthwind
        Dim y As Decimal

        'Call from a Derived class on a object of Base class.
        y = x.MyTotalOrder(OrderID)

        MsgBox(y.ToString, MsgBoxStyle.OkOnly, "From BaseMethod")

    End Sub

    Sub BaseMethodandProperty(ByVal OrderID As Integer)
        Dim x As New MyADODBNorthwind
        Dim y, z As Decimal

        'Call from a Derived class on a object of Base class.
        y = x.MyTotalOrder(OrderID)
        z = x.InheritedLineItems

        ' Both values go into one box, separated by ", ".
        MsgBox(y.ToString & ", " & z.ToString, MsgBoxStyle.OkOnly, "From BaseMethodandProperty")

    End Sub

    Sub DerivedMethod(ByVal OrderID As Integer, ByVal PercentGrowth As Double)
        Dim x As New MyADODBNorthwind
        Dim y As Decimal

        y = x.MyPercentIncrease(OrderID, PercentGrowth)

        MsgBox(y.ToString, MsgBoxStyle.OkOnly, "From DerivedMethod")

    End Sub

    Sub OverriddenBaseMethod(ByVal OrderID As Integer)

        Dim x As New MyADODBNorthwind
        Dim y As Decimal

        y = x.TotalOrder(OrderID)

        MsgBox(y.ToString, MsgBoxStyle.OkOnly, "From OverriddenBaseMethod")

    End Sub

    Sub MethodShadowsProperty(ByVal FirstOrderID As Integer, ByVal SecondOrderID As Integer)

        Dim x As New MyADODBNorthwind
        Dim y As Integer

        y = x.OrderLineItems(FirstOrderID, SecondOrderID)

        MsgBox(y.ToString, MsgBoxStyle.OkOnly, "MethodShadowsProperty")

    End Sub

    Sub OverloadedConstructor(ByVal TableName As String)

        ' The parameterless Rows gives a baseline RowSource and RowCount to compare with the
        ' table-specific object below.
        Dim x As New Rows
        MsgBox(x.RowSource & ", " & x.RowCount.ToString, MsgBoxStyle.OkOnly, "OverloadedConstructor")

        ' When main runs this, TableName is "Categories", so this second box shows that table's
        ' source and count.
        Dim y As New Rows(TableName)
        MsgBox(y.RowSource & ", " & y.RowCount.ToString, MsgBoxStyle.OkOnly, "OverloadedConstructor")

    End Sub

End Module
