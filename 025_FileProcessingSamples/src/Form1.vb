Imports ADODB
Imports System.IO
Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' Windows Forms requires the UI thread to be single-threaded apartment.
    ''' </summary>
    <STAThread()> Public Shared Sub Main()
        System.Windows.Forms.Application.Run(New Form1())
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Note: Correct path as necessary.
        Dim strPath
        strPath = "c:\program files\microsoft office\office10\samples\"
        BmpReporter(strPath)
    End Sub
    Public Sub BmpReporter(ByVal strPath As String)
        Dim fi As System.IO.FileInfo
        Dim i As Integer
        Dim strFileInFolder, strMsg As String
        Dim di As New System.IO.DirectoryInfo(strPath) ' Create a reference to the folder.

        ' Loop through all .bmp files in folder passed in.
        For Each fi In di.GetFiles("*.bmp")
            ' Only the last enumerated file is kept. That is the one the message reports.
            strFileInFolder = fi.FullName ' Assign the file and path to a variable.
            i += 1
        Next

        If i > 0 Then
            strMsg = di.FullName + Chr(13) + "Number of .bmp files in folder: " & _
            i.ToString() & Chr(13) & "Last .bmp file in folder: " & strFileInFolder
        Else
            strMsg = "No .bmp files found."
        End If

        MsgBox(strMsg)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim strPath As String, strMsg
        ' This and the following routine will work only if Access samples are installed and you have a network
        ' path to a computer with a C drive that has access samples installed...or you can use your local C drive.
        strMsg = "Click Yes to search the Access 2002 Samples folder or No to search the Access 2000 Samples folder."

        ' Yes searches the office10 folder, No the office folder.
        If MsgBox(strMsg, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            strPath = "\\samplehost.example\c\program files\microsoft office\office10\samples\"
        Else
            strPath = "\\samplehost.example\c\program files\microsoft office\office\samples\"
        End If
        BmpReporter(strPath)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Note: Correct path as necessary.
        Dim strPath
        strPath = "c:\program files\microsoft office\office10\samples\"
        BmpReporter2(strPath)
    End Sub

    ''' <summary>
    ''' Unlike BmpReporter, this keeps only the text after the last backslash. "c:\x\a.bmp" has its
    ''' last backslash at 5 of 10, so Mid(…, 6, 5) gives "a.bmp".
    ''' </summary>
    Public Sub BmpReporter2(ByVal strPath As String)
        Dim strFile, strFileInFolder, strMsg As String
        Dim i As Integer
        ' Loop through all .bmp files in folder passed in.
        For Each strFile In System.IO.Directory.GetFiles(strPath, "*.bmp")
            ' Note that getting file and path in separate step is
            ' linked to file number i.
            strFileInFolder = Mid(strFile, InStrRev(strFile, "\") + 1, _
            strFile.Length - InStrRev(strFile, "\"))
            i += 1
        Next

        If i > 0 Then
            strMsg = strPath + Chr(13) + "Number of .bmp files in folder: " & _
            i.ToString() & Chr(13) & "Last .bmp file in folder: " & strFileInFolder
        Else
            ' Even with no matches, the path and a count of 0 are shown.
            strMsg = strPath + Chr(13) + "Number of .bmp files in folder: " & i.ToString()
        End If

        MsgBox(strMsg)
    End Sub
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The picture stays hidden until Button4 loads a photo.
        PictureBox1.Visible = False
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim cnn As ADODB.Connection
        Dim rst As ADODB.Recordset
        Dim strEmpCol, strCnnString, strSql, strID, strLast, strFirst, strPhoto As String
        cnn = New ADODB.Connection
        rst = New ADODB.Recordset
        strCnnString = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
                     "Data Source=C:\Program Files\Microsoft Office\Office10\Samples\Northwind.mdb"
        cnn.Open(strCnnString)
        strSql = "SELECT EmployeeID, FirstName, LastName, Photo FROM Employees"
        With rst
            .ActiveConnection = cnn
            ' Forward-only, so each row can be read once, in the loop below.
            .Open(strSql, , CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockPessimistic)
        End With
        strEmpCol = ""

        Do While rst.EOF = False
            ' The loop ends at the first row whose EmployeeID is over 5. Rows after it are never
            ' read, even ones with a lower ID.
            If rst.Fields("EmployeeID").Value <= 5 Then ' Only 1st 5 emps have bmps.
                strID = rst.Fields("EmployeeID").Value
                strFirst = rst.Fields("FirstName").Value
                strLast = rst.Fields("LastName").Value
                strPhoto = rst.Fields("Photo").Value
                ' One line per employee, fields separated by ", ", lines by vbLf.
                strEmpCol = strEmpCol & strID & ", " & strFirst & ", " & strLast & ", " & strPhoto & vbLf
                rst.MoveNext()
            Else
                'Exit loop if EmployeeID > 5
                Exit Do
            End If
        Loop
        ' The recordset is closed before its connection.
        rst.Close()
        rst = Nothing
        cnn.Close()
        cnn = Nothing
        Dim result As String
        result = InputBox(strEmpCol, "Show picture for one of 1st 5 employees", "1")
        ' The typed ID is appended to the file name, so "3" gives EmpID3.bmp.
        result = "C:\Program Files\Microsoft Office\Office10\Samples\EmpID" & result & ".bmp"
        ' Image.FromFile keeps the bitmap file locked until the image is disposed, so the picture
        ' shown before is disposed once the new one has loaded.
        Dim shown As Image = PictureBox1.Image
        PictureBox1.Image = Image.FromFile(result)
        If shown IsNot Nothing Then shown.Dispose()
        PictureBox1.Visible = True
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim cnn As ADODB.Connection
        Dim rst As ADODB.Recordset
        Dim strEmpCol, strCnnString, strSql, strID, strLast, strFirst, strPhoto, strPath As String
        Dim fs As StreamWriter
        cnn = New ADODB.Connection
        rst = New ADODB.Recordset
        strCnnString = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
                     "Data Source=C:\Program Files\Microsoft Office\Office10\Samples\Northwind.mdb"
        cnn.Open(strCnnString)
        strSql = "SELECT EmployeeID, FirstName, LastName, Photo FROM Employees"
        With rst
            .ActiveConnection = cnn
            .Open(strSql, , CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockPessimistic)
        End With
        strEmpCol = ""
        Do While rst.EOF = False
            strID = rst.Fields("EmployeeID").Value
            strFirst = rst.Fields("FirstName").Value
            strLast = rst.Fields("LastName").Value
            strPhoto = rst.Fields("Photo").Value
            strEmpCol = strEmpCol & strID & ", " & strFirst & ", " & strLast & ", " & strPhoto & vbLf
            rst.MoveNext()
        Loop
        rst.Close()
        rst = Nothing
        cnn.Close()
        cnn = Nothing
        ' The path is relative to the current directory, not the executable. Button6 must use the
        ' same path.
        strPath = "..\Employees.txt"
        ' True opens the file for appending, so each click adds another full copy of the list. The
        ' file is created if absent.
        fs = New StreamWriter(strPath, True)
        fs.Write(strEmpCol)
        fs.Close()
        MsgBox("File closed.")
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim fs As StreamReader
        Dim strPath, strText As String
        strPath = "..\Employees.txt"
        ' Throws if Employees.txt does not exist yet, for example when Button5 was never run.
        fs = New StreamReader(strPath)
        strText = fs.ReadToEnd()
        MsgBox(strText)
        ' The reader is closed before the delete prompt, because the open handle would block
        ' FileInfo.Delete.
        fs.Close()
        If MsgBox("Delete Employees.txt?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Dim fileInfo As New System.IO.FileInfo(strPath)
            fileInfo.Delete()
        End If
    End Sub
End Class
