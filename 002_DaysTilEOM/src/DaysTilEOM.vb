Option Strict On

Imports System.Web.Services

''' <summary>
''' Same calculation as DaysTilEomService, under a different method name, offered to clients as
''' operation DaysTilEOM in their namespace.
''' </summary>
<WebService(Namespace:="http://www.meldedex.com/DaysTilEOM")> _
Public Class DaysTilEOM
    Inherits System.Web.Services.WebService

#Region " Web Services Designer Generated Code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Web Services Designer.
        InitializeComponent()

        'Add your own initialization code after the InitializeComponent() call

    End Sub

    'Required by the Web Services Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Web Services Designer
    'It can be modified using the Web Services Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        'CODEGEN: This procedure is required by the Web Services Designer
        'Do not modify it using the code editor.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)

    End Sub

#End Region

    <WebMethod(MessageName:="DaysTilEOM")> Public Function CalculateDaysUntilMonthEnd(ByVal indate As String, ByVal userid As String) As Integer
        Dim startOfNextMonth As Date
        Dim nextMonth As Date
        Dim ourDate As Date
        Dim endOfOurMonth As Date

        ' A non-numeric code makes CInt throw rather than return -1.
        If Not (Len(userid) = 4 And CInt(userid) > 100 And CInt(userid) < 500) Then
            Return (-1)
        End If

        ' DateValue parses with the current culture and keeps no time part, so the difference is
        ' whole days.
        ourDate = DateValue(indate)
        nextMonth = DateAdd(DateInterval.Month, 1, ourDate)
        ' Day 1 of the month after indate, so the step back lands on the last day even in
        ' February.
        startOfNextMonth = DateSerial(Year(nextMonth), Month(nextMonth), 1)
        endOfOurMonth = DateAdd(DateInterval.Day, -1, startOfNextMonth)

        ' 2024-01-31 gives 0 and 2023-02-10 gives 18.
        Return CInt(DateDiff(DateInterval.Day, ourDate, endOfOurMonth))
    End Function
End Class
