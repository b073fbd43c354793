' Shows three ways the PropertiesDemoLibrary classes can expose an array's length, first and last
' values. Each demo builds an instance, shows those values in message boxes, then writes
' MyArrayFirst and reads it again. The field and procedure variants take the table name and column
' number through their constructors. The shared variant needs TblName and ColNumber assigned on
' the class before any instance is created.
Option Strict On

Module Module1

    Sub main()
        ' Only the shared-property demo runs, using table "Shippers" and column 1.
        CreateSharedProcedurePropertyInstance("Shippers", 1)
    End Sub

    Sub CreateFieldPropertyInstance(ByVal InstanceTable As String, ByVal InstanceColNumber As Integer)

        ' The table name and column number go straight into the constructor, so no class-level
        ' setup is needed first.
        Dim MyInstance As New PropertiesDemoLibrary.MyArrayFieldProperties(InstanceTable, InstanceColNumber)
        Dim s As String = "MyInstance's length = " & CStr(MyInstance.MyArrayLength) + _
                            vbCr & "MyInstance's first value = " & CStr(MyInstance.MyArrayFirst) & _
                            vbCr & "MyInstance's last value = " + CStr(MyInstance.MyArrayLast)

        MsgBox(s)

        ' The Before and After boxes show whether assigning MyArrayFirst changes the value read
        ' back through the same property.
        MsgBox("Before - MyArrayFirst property = " & CStr(MyInstance.MyArrayFirst))
        MyInstance.MyArrayFirst = "anything"
        MsgBox("After - MyArrayFirst property = " & CStr(MyInstance.MyArrayFirst))

    End Sub

    Sub CreateProcedurePropertyInstance(ByVal InstanceTable As String, ByVal InstanceColNumber As Integer)

        ' This is the same flow as the field version, but against the class named for property
        ' procedures, so the two can be compared side by side.
        Dim MyInstance As New PropertiesDemoLibrary.MyArrayPropertyProcedures(InstanceTable, InstanceColNumber)
        Dim s As String = "MyInstance's length = " & CStr(MyInstance.MyArrayLength) + _
             vbCr & "MyInstance's first value = " & CStr(MyInstance.MyArrayFirst) & _
             vbCr & "MyInstance's last value = " + CStr(MyInstance.MyArrayLast)

        MsgBox(s)

        MsgBox("Before - MyArrayFirst property = " & CStr(MyInstance.MyArrayFirst))
        MyInstance.MyArrayFirst = "anything"
        MsgBox("After - MyArrayFirst property = " & CStr(MyInstance.MyArrayFirst))

    End Sub

    Sub CreateSharedProcedurePropertyInstance(ByVal InstanceTable As String, ByVal InstanceColNumber As Integer)
        ' These are set through the class name before New, so the instance is created only after
        ' the table and column are in place.
        PropertiesDemoLibrary.MyArraySharedPropertyProcedures.TblName = InstanceTable
        PropertiesDemoLibrary.MyArraySharedPropertyProcedures.ColNumber = InstanceColNumber

        Dim MyInstance As New PropertiesDemoLibrary.MyArraySharedPropertyProcedures()
        Dim s As String = "MyInstance's length = " & CStr(MyInstance.MyArrayLength) + _
             vbCr & "MyInstance's first value = " & CStr(MyInstance.MyArrayFirst) & _
             vbCr & "MyInstance's last value = " + CStr(MyInstance.MyArrayLast)

        MsgBox(s)

        MsgBox("Before - MyArrayFirst property = " & CStr(MyInstance.MyArrayFirst))
        MyInstance.MyArrayFirst = "anything"
        MsgBox("After - MyArrayFirst property = " & CStr(MyInstance.MyArrayFirst))

    End Sub

    Sub ProcessTwoObjectInstances(ByVal InstanceTable As String, ByVal InstanceColNumber As Integer)
        ' TblName and ColNumber are set once on the class, so both instances below are created
        ' from the same table and column.
        PropertiesDemoLibrary.MyArraySharedPropertyProcedures.TblName = InstanceTable
        PropertiesDemoLibrary.MyArraySharedPropertyProcedures.ColNumber = InstanceColNumber
        Dim instance1 As New PropertiesDemoLibrary.MyArraySharedPropertyProcedures()
        Dim instance2 As New PropertiesDemoLibrary.MyArraySharedPropertyProcedures()

        MsgBox("Before" + vbCr & _
               "MyArrayFirst property for MyInstance1 = " & CStr(instance1.MyArrayFirst) & _
               vbCr & "MyArrayFirst property for MyInstance2 = " & CStr(instance2.MyArrayFirst))

        ' Each instance gets a different value, so the After box shows whether each instance keeps
        ' its own first value.
        instance1.MyArrayFirst = "anything"
        instance2.MyArrayFirst = "anything else"

        MsgBox("After" + vbCr & _
               "MyArrayFirst property for MyInstance1 = " & CStr(instance1.MyArrayFirst) & _
               vbCr & "MyArrayFirst property for MyInstance2 = " & CStr(instance2.MyArrayFirst))

    End Sub

End Module
