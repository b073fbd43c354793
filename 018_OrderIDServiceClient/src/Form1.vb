''' <summary>
''' Looks up one order by the text in TextBox1 and shows its freight, its line items or its total
''' price, each fetched synchronously through the single service proxy in wsc1, so the window waits
''' during every request. Load sets the captions and keeps ListBox1 hidden below the text box until
''' the line-items button fills it. Freight and total appear in Label2 as currency, and each item
''' row becomes one list entry.
''' </summary>
Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    <STAThread()> _
    Shared Sub Main()
        Application.Run(New Form1())
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Button1.Text = "Freight"
        Button2.Text = "Line items"
        Button3.Text = "Total Price"
        TextBox1.Clear()
        Label1.Text = "OrderID"
        Label2.Text = ""
        Label2.AutoSize = True
        Dim edge As Integer
        Dim width As Integer
        Dim top As Integer

        edge = TextBox1.Left + TextBox1.Width
        ' The list spans from x = 10 to the text box's right edge; with Left 50 and Width 200 the
        ' edge is 250 and the width 240.
        width = edge - 10
        top = TextBox1.Top + 100
        ListBox1.Size = New System.Drawing.Size(width, 100)
        ListBox1.Location = New System.Drawing.Point(10, top)
        ListBox1.HorizontalScrollbar = True
        ListBox1.Visible = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim fr As Decimal
        fr = wsc1.Freight(TextBox1.Text)
        Label2.Text = "Freight is " & Format(fr, "C") & "."
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim ds As DataSet
        Dim r As DataRow
        ds = wsc1.Items(TextBox1.Text)
        ListBox1.Items.Clear()
        For Each r In ds.Tables(0).Rows
            ListBox1.Items.Add(r.Item(0).ToString & " of " & r(1) & _
                " for " & Format(r(2), "c"))
        Next
        ListBox1.Visible = True
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim tp As Decimal
        tp = wsc1.TotalPrice(TextBox1.Text)
        Label2.Text = "Total price is " & Format(tp, "C") & "."
    End Sub

    Private wsc1 As New telmezo.OrderIDService

End Class
