' Shows three event sources: a Windows Forms timer, a System.Timers timer and the HighDiscount
' event of LookAtHighDiscounts. Each button attaches its handler at runtime with AddHandler. Each
' timer handler disables its timer, asks whether to repeat, and re-enables it on Yes. The third
' button walks a range of order IDs, and each HighDiscount event appends a line to a log file.
Imports EventDemoLib
Imports System.Timers
Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim msg As String = "sender = " & sender.GetType.ToString _
                            & vbCr & "e = " & e.GetType.ToString
        MsgBox(msg)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Removing before adding stops repeated clicks from attaching the handler twice, which
        ' would run it twice per tick.
        RemoveHandler MyWindowsTimer.Tick, AddressOf MyWindowsTimer_Tick
        AddHandler MyWindowsTimer.Tick, AddressOf MyWindowsTimer_Tick
        MyWindowsTimer.Interval = 9000
        MyWindowsTimer.Start()
    End Sub
    Private Sub MyWindowsTimer_Tick(ByVal sender As Object, ByVal e As EventArgs)
        ' Disabling first stops further ticks while the message boxes wait for the user.
        MyWindowsTimer.Enabled = False
        MsgBox("Windows Timer Tick Event")
        Dim ans As MsgBoxResult = MsgBox("Do it again?", MsgBoxStyle.YesNo, "Repeat?")
        If ans = MsgBoxResult.Yes Then MyWindowsTimer.Enabled = True
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        RemoveHandler MySystemTimer.Elapsed, AddressOf MySystemTimer_Elapsed
        AddHandler MySystemTimer.Elapsed, AddressOf MySystemTimer_Elapsed
        MySystemTimer.Interval = 9000.0
        MySystemTimer.Start()
    End Sub

    Private Sub MySystemTimer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)
        MySystemTimer.Enabled = False
        MsgBox("System Timer Elapsed Event")
        Dim ans As MsgBoxResult = MsgBox("Do it again?", MsgBoxStyle.YesNo, "Repeat?")
        If ans = MsgBoxResult.Yes Then MySystemTimer.Enabled = True
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim obj As New LookAtHighDiscounts
        AddHandler obj.HighDiscount, AddressOf LookAtHighDiscounts_HighDiscount
        ' CInt throws on non-numeric text, and if the start exceeds the end the loop never runs.
        For i As Integer = CInt(TextBox1.Text) To CInt(TextBox2.Text)
            TextBox3.Text = i.ToString : TextBox3.Refresh()
            Dim TotalOrder As Decimal = obj.TotalOrder(i)
            Debug.WriteLine(i.ToString & ", " & TotalOrder)
        Next
    End Sub
    Public Sub LookAtHighDiscounts_HighDiscount(ByVal OrderID As Integer, ByVal ProductID As Integer)
        Dim FileName As String = "HighDiscountLog.txt"
        ' Passing True opens the file for appending and creates it in the current directory if it
        ' is missing.
        Dim log As New System.IO.StreamWriter(FileName, True)
        Dim msg As String = Now.ToString & ", " & OrderID.ToString & ", " & ProductID.ToString
        log.WriteLine(msg)
        log.Close()
    End Sub
End Class
