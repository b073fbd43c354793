Imports System.Data.OleDb

Public Class Form3

    <System.STAThread()> Public Shared Sub Main()
        ' Windows Forms needs the STA thread marked on Main.
        System.Windows.Forms.Application.Run(New Form3())
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region "Properties"
    Dim dap1 As New OleDbDataAdapter()
    Dim das1 As New DataSet()
    Dim cnn1 As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=c:\Program Files\Microsoft Office\Office10\Samples\Northwind.mdb")
#End Region

    Private Sub Form3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Set the 4 adapter commands
        '-------------------------------
            ' Build SelectCommand.
            dap1.SelectCommand = New OleDbCommand("SELECT * FROM VBDotNetShippers", cnn1)

            ' Build InsertCommand.
            dap1.InsertCommand = New OleDbCommand _
                ("INSERT INTO VBDotNetShippers (CompanyName, Phone) VALUES (?, ?)", cnn1)
            Dim parm As OleDbParameter
            ' OleDb matches parameters to the ? marks by position, not by name, so they are added
            ' in the order of the SQL text.
            parm = dap1.InsertCommand.Parameters.Add _
                ("@CompanyName", OleDbType.VarChar, 40, "CompanyName")
            parm = dap1.InsertCommand.Parameters.Add _
                ("@Phone", OleDbType.VarChar, 24, "Phone")

            ' Build DeleteCommand.
            dap1.DeleteCommand = New OleDbCommand _
                ("DELETE FROM VBDotNetShippers WHERE ShipperID = ?", cnn1)
            parm = dap1.DeleteCommand.Parameters.Add _
                ("@ShipperID", OleDbType.Integer)
            parm.SourceColumn = "ShipperID"

            ' Build UpdateCommand.
            dap1.UpdateCommand = New OleDbCommand _
                ("UPDATE VBDotNetShippers " & _
                 "SET CompanyName = ?, Phone = ? " & _
                 "WHERE ShipperID = ?", cnn1)
            parm = dap1.UpdateCommand.Parameters.Add _
                ("@CompanyName", OleDbType.VarWChar, 40, "CompanyName")
            parm = dap1.UpdateCommand.Parameters.Add _
                ("@Phone", OleDbType.VarWChar, 24, "Phone")
            parm = dap1.UpdateCommand.Parameters.Add _
                (New OleDbParameter("@oldShipperID", OleDbType.Integer))
            parm.SourceColumn = "ShipperID"
            ' The WHERE clause uses the key as it was loaded, so the row is still found after its
            ' current ShipperID is changed.
            parm.SourceVersion = DataRowVersion.Original

            'put the data in a local table
        dap1.Fill(das1, "Shippers")
        ' Make ShipperID a primary key.
        das1.Tables(0).PrimaryKey = _
            New DataColumn() {das1.Tables(0).Columns("ShipperID")}


            'Implement Data Binding with a dataset data source
            '------------------------------------------------------
            TextBox1.DataBindings.add("Text", das1, "Shippers.ShipperID")
            TextBox2.DataBindings.add("Text", das1, "Shippers.CompanyName")
            TextBox3.DataBindings.add("Text", das1, "Shippers.Phone")


            'Configure the TextBoxes, Label and Buttons on Form
            '-----------------------------------------------------------------
            'Textbox1.Text is for the Primary Key - should not allow changes to this field
            textbox1.ReadOnly = True

            'Move recors back arrow and navigate to first record - arrow symbols do not work on buttons (?)
            button1.Text = "<<" : button1.TextAlign = ContentAlignment.MiddleCenter ' middle center
            'Move record back arrow and navigate to previous record
            Button2.Text = "<" : Button2.TextAlign = ContentAlignment.MiddleCenter ' middle center
            'Move record forward arrow and navigate to next record
            Button3.Text = ">" : Button3.TextAlign = ContentAlignment.MiddleCenter ' middle center
            'Move record forward arrow and navigate to last record
            Button4.Text = ">>" : Button4.TextAlign = ContentAlignment.MiddleCenter ' middle center
            'Buttons to insert, update and delete records
            button5.Text= "Blank" 
            button6.Text= "Insert" 
            button7.Text= "Delete" 
            button8.Text= "Update" 
            'Description labels for textboxes
            label1.Text= "ShipperID" 
            label2.Text= "CompanyName" 
            label3.Text= "Phone" 
            'Align labels to match bound controls
            Label1.TextAlign = ContentAlignment.BottomCenter ' bottom center
            Label2.TextAlign = ContentAlignment.BottomCenter ' bottom center
            Label3.TextAlign = ContentAlignment.BottomCenter ' bottom center


            End Sub

    ''' <summary>
    ''' Navigation must use the same source and member as the bindings (das1, "Shippers") to reach
    ''' the same CurrencyManager, which clamps any position to the range 0 to Count - 1.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'move to position 1
        BindingContext(das1, "Shippers").Position = 0 

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        'move position to previous record
        BindingContext(das1, "Shippers").Position -= 1
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        'move position to next record
        BindingContext(das1, "Shippers").Position += 1


    End Sub
    ''' <summary>
    ''' On an empty table this sets -1, which means no current row.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        'jump to last record
        BindingContext(das1, "Shippers").Position =  _
            BindingContext(das1, "Shippers").Count - 1

    End Sub

    ''' <summary>
    ''' Bindings are removed before the boxes are cleared, so the blank text is not written into the
    ''' current row.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Mono leaves removed bindings writing to the current row; suspended, they write nothing.
        BindingContext(das1, "Shippers").SuspendBinding()
        ' Remove the data bindings from each textbox.
        TextBox1.DataBindings.Clear()
        TextBox2.DataBindings.Clear()
        TextBox3.DataBindings.Clear()

        ' Clear the contents of each textbox.
        TextBox1.Clear()
        TextBox2.Clear()
        TextBox3.Clear()


    End Sub

   
    ''' <summary>
    ''' Expects Blank to have removed the bindings first; adding a second Text binding to a box
    ''' throws.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Directly adds a row for a record not currently in the dataset.
        Dim drw1 As DataRow = das1.Tables("Shippers").NewRow
        drw1("CompanyName") = TextBox2.Text
        drw1("Phone") = TextBox3.Text
        'primary key is not an identity column so we'll just use a make believe number
        drw1("ShipperID") = Integer.MaxValue
        das1.Tables("Shippers").Rows.Add(drw1)

        ' Pass data set to the data adapter for processing.
        AddHandler dap1.RowUpdated, New OleDbRowUpdatedEventHandler(AddressOf OnRowUpdated)
        dap1.Update(das1, "Shippers")
        'update bindings and move to newly added record
        BindingContext(das1, "Shippers").ResumeBinding()

        TextBox1.DataBindings.add("Text", das1, "Shippers.ShipperID")
        TextBox2.DataBindings.add("Text", das1, "Shippers.CompanyName")
        TextBox3.DataBindings.add("Text", das1, "Shippers.Phone")
        ' A position past the end is clamped to the last row, where Rows.Add appended the new
        ' record.
        BindingContext(das1, "Shippers").Position = Integer.MaxValue

    End Sub

    ''' <summary>
    ''' RowUpdated is raised for every statement Update runs, so the key is read back only for
    ''' inserts.
    ''' </summary>
    Private Sub OnRowUpdated(ByVal sender As Object, _
    ByVal args As OleDbRowUpdatedEventArgs)
        'need to overwrite the default shipperid from the dataset with the database maintained value
        Dim identity As Integer = 0

        ' @@IDENTITY is tracked per Jet connection, so it must run on cnn1, the connection the
        ' adapter used for the INSERT.
        Dim cmd As OleDbCommand = New OleDbCommand("SELECT @@IDENTITY", cnn1)

        ' Get the identity only after the INSERT.
        If args.StatementType = StatementType.Insert Then
            ' The adapter holds cnn1 open while it raises RowUpdated, so ExecuteScalar can run
            ' without opening it.
            identity = CType(cmd.ExecuteScalar(), Integer)

            ' Set the value in the dataset to the new value with the current row.
            args.Row("ShipperID") = identity
        End If

    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' Use a temporary view to look up a row based on a value in the ShipperID field.
        Dim dvw1 As New DataView(das1.Tables("Shippers"))
        ' DataView.Find searches only on the Sort column, so the sort has to be set first.
        dvw1.Sort = "ShipperID"

        ' Find the record with the ShipperID value shown in TextBox1.
        Dim index As Integer = dvw1.Find(CInt(TextBox1.Text))

        ' Remove the row containing the data to be deleted, through the view whose index Find
        ' gave. The result is a pending row deletion in the DataTable.
        If index = -1 Then Exit Sub
        dvw1(index).Delete()

        ' Pass the DataSet to the Update method of the DataAdapter.
        dap1.Update(das1, "Shippers")

    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' Changing the position ends the pending edit, so text box changes reach the row before
        ' Update sends them. At position 0, the -1 is clamped back to 0.
        If BindingContext(das1, "Shippers").Position = 0 Then
            BindingContext(das1, "Shippers").Position -= 1
        Else
            BindingContext(das1, "Shippers").Position -= 1
            BindingContext(das1, "Shippers").Position += 1
        End If
        dap1.Update(das1, "Shippers")
    End Sub

End Class
