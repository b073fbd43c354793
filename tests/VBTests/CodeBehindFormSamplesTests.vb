Imports System.IO
Imports CodeBehindFormSamples

Public Class CodeBehindFormSamplesTests
    ''' <summary>Form3 keeps its setting in the folder above the one it runs in.</summary>
    Private Const Saved As String = "../SavedbolShowControlBox.scb"

    <Fact>
    Public Sub Form3RefusesOtherClosesAndTogglesTheSavedSettingOnEachAttempt()
        ' With no saved file the form must start without a control box, so the file is deleted
        ' first and the bytes read later show each toggle from that start.
        File.Delete(Saved)
        Using boxes As New Dialogs(), form As New Form3()
            form.Show()
            Assert.False(form.ControlBox)
            Assert.Equal("My Close", Dialogs.Control(form, "Button1").Text)

            ' A close by any way but Button1 is refused: the form stays visible, the saved first
            ' byte flips to 1, and the first box tells the user to use My Close.
            form.Close()
            Assert.True(form.Visible)
            Assert.True(File.ReadAllBytes(Saved)(0) = 1)

            ' Button1 does close the form and flips the byte back to 0; both boxes get the default
            ' OK from Dialogs, which records their texts in order.
            Dialogs.Click(form, "Button1")
            Assert.False(form.Visible)
            Assert.True(File.ReadAllBytes(Saved)(0) = 0)
            Assert.Equal({"Use My Close button to close form.", "See you next time."}, boxes.Shown)
        End Using
    End Sub

    <Fact>
    Public Sub Form3ShowsTheControlBoxWhenTheSavedSettingSaysSo()
        ' A saved first byte of 1 makes the form start with its control box shown.
        File.WriteAllBytes(Saved, {1})
        Using boxes As New Dialogs(), form As New Form3()
            form.Show()
            Assert.True(form.ControlBox)
            ' Button1 closes the form inside Using, and the file is deleted afterwards so the
            ' other test starts from no saved setting.
            Dialogs.Click(form, "Button1")
        End Using
        File.Delete(Saved)
    End Sub

    <Fact>
    Public Sub Form1WritesADebugLineForEachStepOfItsLife()
        ' Close on a form shown modelessly also disposes it, which is why the Dispose line comes
        ' last after Closing and Closed.
        Assert.Equal({"from Sub New", "from Form1 Load event", "from Form1 Closing event", "from Form1 Closed event", "from Sub Dispose"},
                     Dialogs.DebugLines(Sub()
                                            Dim form As New Form1()
                                            form.Show()
                                            form.Close()
                                        End Sub))
    End Sub

    <Fact>
    Public Sub Form2ButtonsResizeAndMoveTheFormBy50()
        Using form As New Form2()
            form.Show()
            ' Size and position are read after Show, so each pair of buttons is checked to undo
            ' the other: 1 adds 50 to Height and 2 takes it back, 3 and 4 do the same for Width, 5
            ' moves Left by -50 and 6 returns it.
            Dim height As Integer = form.Height, width As Integer = form.Width, left As Integer = form.Left
            Assert.Equal("+ Height", Dialogs.Control(form, "Button1").Text)
            Dialogs.Click(form, "Button1")
            Assert.Equal(height + 50, form.Height)
            Dialogs.Click(form, "Button2")
            Assert.Equal(height, form.Height)
            Dialogs.Click(form, "Button3")
            Assert.Equal(width + 50, form.Width)
            Dialogs.Click(form, "Button4")
            Assert.Equal(width, form.Width)
            Dialogs.Click(form, "Button5")
            Assert.Equal(left - 50, form.Left)
            Dialogs.Click(form, "Button6")
            Assert.Equal(left, form.Left)
        End Using
    End Sub
End Class
