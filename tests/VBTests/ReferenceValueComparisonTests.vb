''' <summary>
''' Runs the comparison program once and checks that assigning a class shares one object, while a
''' copied structure stays separate.
''' </summary>
Public Class ReferenceValueComparisonTests
    <Fact>
    Public Sub MainShowsTheClassSharedAndTheStructureCopied()
        Using boxes As New Dialogs()
            Dialogs.Start("ReferenceValueComparison")
            Assert.Equal({"a.p1 = Jordan; b.p1 = Jordan", "a.p1 = Jordan; b.p1 = Alex"}, boxes.Shown)
            Assert.Equal({"From democlass", "From demostructure"}, boxes.Titles)
        End Using
    End Sub
End Class
