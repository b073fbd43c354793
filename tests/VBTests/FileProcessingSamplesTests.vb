Imports System.IO
Imports FileProcessingSamples

Public Class FileProcessingSamplesTests
    ''' <summary>
    ''' This is the expected middle of each report: a vbCr, the count of five .bmp files, another
    ''' vbCr and the lead-in to the last file's name. A folder path comes before it and a file name
    ''' after it.
    ''' </summary>
    Private Const Report As String = Chr(13) & "Number of .bmp files in folder: 5" & Chr(13) & "Last .bmp file in folder: "

    <Fact>
    Public Sub BothReportersCountTheSamplesFoldersPictures()
        Using boxes As New Dialogs(), form As New Form1()
            form.Show()
            Dialogs.Click(form, "Button1")
            Dialogs.Click(form, "Button3")
            ' Backslashes are turned into the platform's separator so the folder check holds on
            ' any OS.
            Assert.Contains("office10" & Path.DirectorySeparatorChar & "samples", boxes.Shown(0).Replace("\", Path.DirectorySeparatorChar))
            Assert.Contains(Report, boxes.Shown(0))
            ' The Button3 report starts from a fixed lowercase folder path and ends with the name
            ' of a .bmp file.
            Assert.StartsWith("c:\program files\microsoft office\office10\samples\" & Report, boxes.Shown(1))
            Assert.EndsWith(".bmp", boxes.Shown(1))
        End Using
    End Sub

    <Fact>
    Public Sub TheShareIsSearchedForTheOfficeVersionChosen()
        ' The answers are traced like this: Yes to the first question picks the office10 folder,
        ' whose report is box 1. OK closes that report. No to the second question picks the office
        ' folder, whose report is box 3.
        Using boxes As New Dialogs(DialogResult.Yes, DialogResult.OK, DialogResult.No), form As New Form1()
            form.Show()
            Dialogs.Click(form, "Button2")
            Dialogs.Click(form, "Button2")
            Assert.StartsWith("/samplehost.example/c/program files/microsoft office/office10/samples/" & Report, boxes.Shown(1))
            Assert.StartsWith("/samplehost.example/c/program files/microsoft office/office/samples/" & Report, boxes.Shown(3))
        End Using
    End Sub

    <Fact>
    Public Sub PictureOfTheEmployeeChosenIsShown()
        ' The string answer "3" chooses the third employee. Box 0 lists all five as ID, first
        ' name, last name and picture file, each line ended by vbLf.
        Using boxes As New Dialogs("3"), form As New Form1()
            form.Show()
            Dialogs.Click(form, "Button4")
            Assert.Equal("1, Nancy, Davolio, EmpID1.bmp" & vbLf & "2, Andrew, Fuller, EmpID2.bmp" & vbLf & "3, Janet, Leverling, EmpID3.bmp" & vbLf &
                         "4, Margaret, Peacock, EmpID4.bmp" & vbLf & "5, Steven, Buchanan, EmpID5.bmp" & vbLf, boxes.Shown(0))
            Dim picture As PictureBox = CType(Dialogs.Control(form, "PictureBox1"), PictureBox)
            Assert.True(picture.Visible)
            ' The chosen picture loads as an image 32 pixels wide, and disposing it releases the
            ' image before the form goes.
            Assert.Equal(32, picture.Image.Width)
            picture.Image.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub EmployeesAreWrittenShownAndDeletedOnYes()
        ' The file is deleted up front so that the line count below reflects only Button5's write.
        File.Delete("../Employees.txt")
        ' Answers in order: OK closes "File closed.", OK closes the listing and No keeps the file.
        ' On the second Button6 click, OK closes the listing and Yes deletes the file.
        Using boxes As New Dialogs(DialogResult.OK, DialogResult.OK, DialogResult.No, DialogResult.OK, DialogResult.Yes), form As New Form1()
            form.Show()
            Dialogs.Click(form, "Button5")
            ' Button5 writes nine lines to the file one folder up.
            Assert.Equal(9, File.ReadAllLines("../Employees.txt").Length)
            Dialogs.Click(form, "Button6")
            Assert.True(File.Exists("../Employees.txt"))
            Dialogs.Click(form, "Button6")
            Assert.False(File.Exists("../Employees.txt"))
            Assert.Equal("File closed.", boxes.Shown(0))
            Assert.StartsWith("1, Nancy, Davolio, EmpID1.bmp" & vbLf, boxes.Shown(1))
            Assert.Equal("Delete Employees.txt?", boxes.Shown(2))
        End Using
    End Sub
End Class
