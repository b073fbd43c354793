Imports PropertiesDemoLibrary

''' <summary>013 over 020.</summary>
Public Class PropertiesDemoTests
    <Fact>
    Public Sub MainShowsLengthFirstAndLastThenTheWrittenFirstValue()
        Using boxes As New Dialogs()
            ' Main shows three boxes: a summary of length, first and last, then the first value
            ' before and after it is written.
            Dialogs.Start("PropertiesDemoLibUser")
            Assert.Equal({"MyInstance's length = 3" & vbCr & "MyInstance's first value = Speedy Express" & vbCr & "MyInstance's last value = Federal Shipping",
                          "Before - MyArrayFirst property = Speedy Express",
                          "After - MyArrayFirst property = anything"}, boxes.Shown)
        End Using
    End Sub

    <Fact>
    Public Sub FieldAndPropertyProcedureClassesLoadTheSameColumn()
        ' Column 2 of Shippers holds phone numbers, and both classes, built from the same table
        ' and column, must read the same three values.
        Dim fields As New MyArrayFieldProperties("Shippers", 2)
        Dim properties As New MyArrayPropertyProcedures("Shippers", 2)
        Assert.Equal(3, fields.MyArrayLength)
        Assert.Equal("(503) 555-9831", fields.MyArrayFirst)
        Assert.Equal("(503) 555-9931", fields.MyArrayLast)
        Assert.Equal(fields.MyArrayLast, properties.MyArrayLast)
        ' A value written through the property procedure is read straight back.
        properties.MyArrayFirst = "anything"
        Assert.Equal("anything", properties.MyArrayFirst)
    End Sub
End Class
