Option Strict On

Imports System.Web.Services

Public Class DaysTilEomService
    Inherits System.Web.Services.WebService

#Region " Web Services Designer Generated Code "

    'NOTE: The following procedure is required by the Web Services Designer
    'It can be modified using the Web Services Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    End Sub

#End Region

    <WebMethod()> Public Function DaysTillEOM(ByVal indate As String, ByVal userid As String) As Integer
        Dim startOfNextMonth As Date
        Dim nextMonth As Date
        Dim ourDate As Date
        Dim endOfOurMonth As Date

        ' Only four-character codes worth 101 to 499 pass, so "0101" is accepted. And evaluates
        ' every operand, so CInt runs on every code.
        If Not (Len(userid) = 4 And CInt(userid) > 100 And CInt(userid) < 500) Then
            Return (-1)
        End If
        ourDate = DateValue(indate)
        ' Adding a month clamps a day-31 date into the next month, so its first day minus one is
        ' our month's end.
        nextMonth = DateAdd(DateInterval.Month, 1, ourDate)
        startOfNextMonth = DateSerial(Year(nextMonth), Month(nextMonth), 1)
        endOfOurMonth = DateAdd(DateInterval.Day, -1, startOfNextMonth)
        
        ' 2023-02-10 gives 18. A month's last day gives 0.
        Return CInt(DateDiff(DateInterval.Day, ourDate, endOfOurMonth))
    End Function
End Class
