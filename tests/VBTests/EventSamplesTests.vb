Imports System.IO
Imports EventSamples

''' <summary>007 over 022.</summary>
Public Class EventSamplesTests
    <Fact>
    Public Sub LoadShowsTheSenderAndEventArgumentTypes()
        Using boxes As New Dialogs(), form As New Form1()
            form.Show()
            ' The load handler's box reports the runtime types of its two arguments, one per line,
            ' joined by vbCr.
            Assert.Equal("sender = EventSamples.Form1" & vbCr & "e = System.EventArgs", boxes.Shown(0))
        End Using
    End Sub

    <Fact>
    Public Sub WindowsTimerTicksWithABoxAndStopsOnNo()
        ' Answers in order: OK for the load box, OK for the tick box, then No to the repeat
        ' question.
        Using boxes As New Dialogs(DialogResult.OK, DialogResult.OK, DialogResult.No), form As New Form1()
            form.Show()
            Dialogs.Click(form, "Button1")
            Dialogs.Click(form, "Button1")
            boxes.WaitFor(3)
            boxes.WaitFor(4, 2)
            ' GetRange(1, 2) skips the load box at index 0, and the count of three shows that no
            ' further tick box came after the No.
            Assert.Equal({"Windows Timer Tick Event", "Do it again?"}, boxes.Shown.GetRange(1, 2))
            Assert.Equal(3, boxes.Shown.Count)
        End Using
    End Sub

    <Fact>
    Public Sub SystemTimerElapsesWithABoxAndRunsAgainOnYes()
        ' Yes to the first repeat question lets the timer elapse once more, and No to the second
        ' ends it, so five boxes are shown in all.
        Using boxes As New Dialogs(DialogResult.OK, DialogResult.OK, DialogResult.Yes, DialogResult.OK, DialogResult.No), form As New Form1()
            form.Show()
            Dialogs.Click(form, "Button2")
            Dialogs.Click(form, "Button2")
            boxes.WaitFor(3)
            boxes.WaitFor(4, 2)
            ' This count is checked before the fifth box is awaited, so at this point the repeat
            ' after Yes has not yet shown its box.
            Assert.Equal(3, boxes.Shown.Count)
            boxes.WaitFor(5)
            Assert.Equal({"System Timer Elapsed Event", "Do it again?", "System Timer Elapsed Event", "Do it again?"}, boxes.Shown.GetRange(1, 4))
            ' Index 2 is the first repeat question; its title is checked apart from its text.
            Assert.Equal("Repeat?", boxes.Titles(2))
        End Using
    End Sub

    <Fact>
    Public Sub TotallingARangeLogsEachLineWithAHighDiscount()
        ' The log is deleted first so that the lines read below come only from this run;
        ' File.Delete does not throw when the file is missing.
        File.Delete("HighDiscountLog.txt")
        Using boxes As New Dialogs(), form As New Form1()
            form.Show()
            Dialogs.Control(form, "TextBox1").Text = "10257"
            Dialogs.Control(form, "TextBox2").Text = "10260"
            Dialogs.Click(form, "Button3")
            Assert.Equal("10260", Dialogs.Control(form, "TextBox3").Text)
        End Using
        Dim logged As String() = File.ReadAllLines("HighDiscountLog.txt")
        ' Only the text from the first ", " on is compared, so whatever comes before it on each
        ' line goes unchecked. Orders 10257 and 10259 log nothing.
        Assert.Equal({", 10258, 2", ", 10258, 5", ", 10258, 32", ", 10260, 41", ", 10260, 62", ", 10260, 70"},
                     Array.ConvertAll(logged, Function(line) line.Substring(line.IndexOf(", "))))
    End Sub
End Class
