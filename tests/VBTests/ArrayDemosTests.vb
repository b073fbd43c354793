''' <summary>
''' Runs ArrayDemos from its Sub Main and checks the three boxes it shows, in order.
''' </summary>
Public Class ArrayDemosTests
    <Fact>
    Public Sub MainShowsTheTypesThenTheValues()
        Using boxes As New Dialogs()
            Dialogs.Start("ArrayDemos")
            Assert.Equal({"System.Int32[]", "System.Int32", "9" & vbCr & "99" & vbCr}, boxes.Shown)
        End Using
    End Sub
End Class
