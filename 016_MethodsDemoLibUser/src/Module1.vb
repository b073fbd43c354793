Imports MethodsDemoLibrary

Module Module1
    Public Sub main()
        AddxToLastShipperAndRestore()
    End Sub
    Public Sub AddxToLastShipperAndRestore()
        Dim objShippers As New MyArraySubAndFunctionMethods("Shippers", 1)
        Dim objShippers2, objShippers3 As MyArraySubAndFunctionMethods
        Dim myDateTime1, strOldValue, strNewValue As Object

        '>- Save original value
        strOldValue = objShippers.MyArrayLast
        ' If the saved value is Nothing, this yields just "x".
        strNewValue = strOldValue & "x"

        MsgBox("Before - Last value: " & objShippers.MyArrayLast)

        objShippers.ChangeShippersName(strNewValue, 3)

        '>- It is necessary to disconnect from the DB otherwise Access locks the db.
        '>- Similarly, you could close all but one db connection and then create your array instance followed by a bunch of change methods followed by closing the db connection and restore object
        myDateTime1 = DateAdd(DateInterval.Second, 1, Now)
        ' This empty loop waits until the clock passes the mark, so it spins a little over one
        ' second and holds the thread the whole time.
        Do While Now <= myDateTime1
        Loop

        ' A new instance is created so the value shown comes from a fresh load, not from
        ' objShippers.
        objShippers2 = New MyArraySubAndFunctionMethods("Shippers", 1)

        MsgBox("After - Last value: " & objShippers2.MyArrayLast)

        '>- Restore original value
        objShippers.ChangeShippersName(strOldValue, 3)

        '>- It is necessary to disconnect from the DB otherwise Access locks the db.
        '>- Similarly, you could close all but one db connection and then create your array instance followed by a bunch of change methods followed by closing the db connection and restore object
        myDateTime1 = DateAdd(DateInterval.Second, 1, Now)
        Do While Now <= myDateTime1
        Loop

        objShippers3 = New MyArraySubAndFunctionMethods("Shippers", 1)
        MsgBox("Restored - Last value: " & objShippers3.MyArrayLast)

    End Sub

    Public Sub ComputeOrderTotal(ByVal OrderID As Integer)
        Dim objShippers As New MyArraySubAndFunctionMethods("Shippers", 1)
        Dim decTotal As Decimal
        'TotalOrder is Shared, so it can be called through the class name
        decTotal = MyArraySubAndFunctionMethods.TotalOrder(OrderID)
        ' "C" formats using the current culture's currency symbol and decimals.
        MsgBox(Format$(decTotal, "C"), vbInformation, "Total for Order " & OrderID.ToString)
    End Sub
    Public Sub ComputeWithSharedTotalOrder(ByVal OrderID As Integer)
        'TotalOrder is Shared, so we no longer need to instantiate a MyArraySubAndFunctionMethods object
        'We can use the class name then the method name
        Dim decTotal As Decimal
        decTotal = MyArraySubAndFunctionMethods.TotalOrder(OrderID)
        MsgBox(Format$(decTotal, "C"), vbInformation, "Total for Order " & OrderID.ToString)
    End Sub
End Module
