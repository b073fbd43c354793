' Works as a menu of four data form samples. On load it positions the link labels and gives them
' captions. Each link click opens its sample form modally through one shared helper, which hides
' this menu until the sample closes.
Option Explicit On

Imports System.Windows.Forms

Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim cr As Control
        Dim ll As LinkLabel

        For Each cr In Me.Controls
            ' Mid takes the first nine characters, so a control whose text is still a default such
            ' as LinkLabel3 matches. Controls are picked by their text, not by their type.
            If Mid(cr.Text, 1, 9) = "LinkLabel" Then
                ll = cr
                ll.Left = 50
                ll.Width = 225
                ' After this renaming, a label's text no longer starts with LinkLabel, so a second
                ' pass would skip it.
                Select Case ll.Text
                    Case "LinkLabel1"
                        LinkLabel1.Text = "TextBox Navigation and Manipulation"
                    Case "LinkLabel2"
                        LinkLabel2.Text = "Add Updateable Data Source to DataGrid"
                    Case "LinkLabel3"
                        LinkLabel3.Text = "Main/sub form with 2 DataGrid Controls"
                    Case "LinkLabel4"
                        LinkLabel4.Text = "Main table form with Aggregated sub form"
                End Select
            End If
        Next cr

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim frm1 As New DataForm1
        PassandRecoverControl(frm1, LinkLabel1)
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Dim frm2 As New DataForm2
        PassandRecoverControl(frm2, LinkLabel2)
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Dim frm3 As New DataForm3
        PassandRecoverControl(frm3, LinkLabel3)
    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        Dim frm4 As New DataForm4
        PassandRecoverControl(frm4, LinkLabel4)
    End Sub

    ''' <summary>
    ''' ShowDialog blocks until the sample form closes, which keeps the menu hidden meanwhile.
    ''' Dispose is needed because a form closed after ShowDialog is not disposed automatically. The
    ''' menu then reappears and the link shows as visited.
    ''' </summary>
    Sub PassandRecoverControl(ByVal frm1 As Form, ByVal mylinklabel As LinkLabel)
        Me.Hide()
        frm1.ShowDialog()
        frm1.Dispose()
        Me.Visible = True
        mylinklabel.LinkVisited = True
    End Sub

End Class
