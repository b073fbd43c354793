' Serves as a menu form: at load it relabels and lines up its link labels, and each link click
' opens one sample form modally through PassandRecoverControl. That method hides this form until
' the sample closes, then restores it and marks the link visited.
Imports System.Windows.Forms.Control

Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Picks out link labels by the first nine characters of their Text, so only links still
    ''' holding their designer default text are moved and relabeled. For example, a link whose Text
    ''' is LinkLabel3 gets Left 75, Width 225 and the caption Dynamic Data Manipulation.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim ctl As Control
        For Each ctl In Me.Controls
            If Mid(ctl.Text, 1, 9) = "LinkLabel" Then
                With CType(ctl, LinkLabel)
                    .Left = 75
                    .Width = 225
                End With
                ' The match uses the old text before it is replaced, so each default name maps to
                ' exactly one caption.
                Select Case ctl.Text
                    Case "LinkLabel1"
                        Me.LinkLabel1.Text = "Database Connections"
                    Case "LinkLabel2"
                        Me.LinkLabel2.Text = "Dynamic Data Access"
                    Case "LinkLabel3"
                        Me.LinkLabel3.Text = "Dynamic Data Manipulation"
                    Case "LinkLabel4"
                        Me.LinkLabel4.Text = "DataAdapter and Dataset Objects"
                End Select
            End If
        Next ctl

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim WhatForm As New Form2()
        PassandRecoverControl(WhatForm, LinkLabel1)
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Dim WhatForm As New Form3()
        PassandRecoverControl(WhatForm, LinkLabel2)
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Dim WhatForm As New Form4()
        PassandRecoverControl(WhatForm, LinkLabel3)
    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        Dim WhatForm As New Form5()
        PassandRecoverControl(WhatForm, LinkLabel4)
    End Sub


    Public Sub PassandRecoverControl(ByVal frm1 As Form, ByVal mylinklabel As LinkLabel)
        Me.Hide()
        ' ShowDialog blocks until the sample form closes, so the dispose and re-show below run
        ' only afterwards. Dispose is needed because a form shown with ShowDialog is not disposed
        ' when it closes.
        frm1.ShowDialog()
        frm1.Dispose()
        Me.Visible = True
        mylinklabel.LinkVisited = True
    End Sub

End Class
