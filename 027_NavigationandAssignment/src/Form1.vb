''' <summary>
''' Serves as a menu form whose link labels each open another form as a modal dialog. On load it
''' places and retitles the labels. Each click handler creates its form and passes it, with the
''' clicked label, to PassandRecoverControl, which hides this form until the dialog closes.
''' </summary>
Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Hint: This code makes  a mandatory change with regard to how links appear.  This can affect usability
        Dim ctrl As System.Windows.Forms.Control
        ' Only controls placed directly on the form are visited, so a label inside a container
        ' would be missed. The prefix test picks labels that still show their default name as
        ' text.
        For Each ctrl In Me.Controls
            If Mid(ctrl.Text, 1, 9) = "LinkLabel" Then
                With CType(ctrl, System.Windows.Forms.LinkLabel)
                    .Left = 50
                    .Width = 225
                    ' The assignments go through the named fields, which refer to the same control
                    ' as the loop variable.
                    Select Case (.Text)
                        Case "LinkLabel1"
                            LinkLabel1.Text = "TextBox Navigation"
                        Case "LinkLabel2"
                            LinkLabel2.Text = "TextBox Navigation and Formatting"
                        Case "LinkLabel3"
                            LinkLabel3.Text = "ComboBox Navigation"
                        Case "LinkLabel4"
                            LinkLabel4.Text = "Add 1 Data Source to DataGrid"
                        Case "LinkLabel5"
                            LinkLabel5.Text = "Add 1 of 3 Data Sources to DataGrid"
                    End Select

                End With
            End If
        Next
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim frm1 As New Form2
        PassandRecoverControl(frm1, LinkLabel1)
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Dim frm1 As New Form3
        PassandRecoverControl(frm1, LinkLabel2)

    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Dim frm1 As New Form4
        PassandRecoverControl(frm1, LinkLabel3)
    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        Dim frm1 As New Form5
        PassandRecoverControl(frm1, LinkLabel4)
    End Sub

    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        Dim frm1 As New Form6
        PassandRecoverControl(frm1, LinkLabel5)
    End Sub

    ''' <summary>
    ''' ShowDialog blocks until the opened form closes. The form is then disposed, because a form
    ''' shown modally is not disposed on close, and this form reappears with the clicked link marked
    ''' as visited.
    ''' </summary>
    Public Sub PassandRecoverControl(ByVal frm1 As Form, ByVal mylinklabel As LinkLabel)
        Me.Hide()
        frm1.ShowDialog()
        frm1.Dispose()
        Me.Visible = True
        mylinklabel.LinkVisited = True
    End Sub

End Class
