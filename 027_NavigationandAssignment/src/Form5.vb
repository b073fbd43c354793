Imports System.Data.OleDb
Public Class Form5

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call
		
	End Sub

    Private Sub Form5_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Button1.Text = "Load Grid" 'commandbutton
        RadioButton1.Text = "Alternating background" 'a option button
        RadioButton2.Text = "No alternating background" 'an option button
        RadioButton1.Enabled = False
        RadioButton2.Enabled = False
        RadioButton2.Checked = True
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        OleDbDataAdapter1.Fill(DsSalesbyCategory1, "Sales by Category")
        DataGrid1.DataSource = DsSalesbyCategory1.Tables("Sales by Category")
        DataGrid1.Size = New Size(368, 184) 'change the size of datagrid
        Me.Size = New Size(384, 300) 'change the size of the form
        ' Captured only on the first load, so a later click while Cyan is showing does not
        ' overwrite the grid's original color.
        If mycolor = Color.Empty Then 'if user has not changed the color
            mycolor = DataGrid1.AlternatingBackColor
        End If
        ' Enabled only now, once mycolor holds the grid's own color, so the restore branch never
        ' assigns Color.Empty.
        RadioButton1.Enabled = True
        RadioButton2.Enabled = True
    End Sub

    Dim mycolor As Color = color.empty 'get the original background color

    ''' <summary>
    ''' RadioButton2 has no handler; selecting it unchecks RadioButton1 and runs the Else branch.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        If RadioButton1.Checked = True Then
            DataGrid1.AlternatingBackColor = Color.Cyan 'the color changes
        Else
            DataGrid1.AlternatingBackColor = mycolor 'change the background to original color
        End If

    End Sub
End Class
