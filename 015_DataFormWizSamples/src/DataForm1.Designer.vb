Partial Class DataForm1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents objDsOrders As DsOrders
    Friend WithEvents btnLoad As System.Windows.Forms.Button
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents lblOrderID As System.Windows.Forms.Label
    Friend WithEvents lblOrderDate As System.Windows.Forms.Label
    Friend WithEvents lblFreight As System.Windows.Forms.Label
    Friend WithEvents editOrderID As System.Windows.Forms.TextBox
    Friend WithEvents editOrderDate As System.Windows.Forms.TextBox
    Friend WithEvents editFreight As System.Windows.Forms.TextBox
    Friend WithEvents btnNavFirst As System.Windows.Forms.Button
    Friend WithEvents btnNavPrev As System.Windows.Forms.Button
    Friend WithEvents lblNavLocation As System.Windows.Forms.Label
    Friend WithEvents btnNavNext As System.Windows.Forms.Button
    Friend WithEvents btnLast As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.objDsOrders = New DsOrders
        Me.btnLoad = New System.Windows.Forms.Button
        Me.btnUpdate = New System.Windows.Forms.Button
        Me.lblOrderID = New System.Windows.Forms.Label
        Me.lblOrderDate = New System.Windows.Forms.Label
        Me.lblFreight = New System.Windows.Forms.Label
        Me.editOrderID = New System.Windows.Forms.TextBox
        Me.editOrderDate = New System.Windows.Forms.TextBox
        Me.editFreight = New System.Windows.Forms.TextBox
        Me.btnNavFirst = New System.Windows.Forms.Button
        Me.btnNavPrev = New System.Windows.Forms.Button
        Me.lblNavLocation = New System.Windows.Forms.Label
        Me.btnNavNext = New System.Windows.Forms.Button
        Me.btnLast = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        CType(Me.objDsOrders, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnLoad
        '
        Me.btnLoad.Location = New System.Drawing.Point(10, 10)
        Me.btnLoad.Name = "btnLoad"
        Me.btnLoad.TabIndex = 0
        Me.btnLoad.Text = "&Load"
        '
        'btnUpdate
        '
        Me.btnUpdate.Location = New System.Drawing.Point(235, 10)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.TabIndex = 1
        Me.btnUpdate.Text = "&Update"
        '
        'lblOrderID
        '
        Me.lblOrderID.Location = New System.Drawing.Point(10, 48)
        Me.lblOrderID.Name = "lblOrderID"
        Me.lblOrderID.TabIndex = 2
        Me.lblOrderID.Text = "OrderID"
        '
        'lblOrderDate
        '
        Me.lblOrderDate.Location = New System.Drawing.Point(10, 78)
        Me.lblOrderDate.Name = "lblOrderDate"
        Me.lblOrderDate.TabIndex = 3
        Me.lblOrderDate.Text = "OrderDate"
        '
        'lblFreight
        '
        Me.lblFreight.Location = New System.Drawing.Point(10, 108)
        Me.lblFreight.Name = "lblFreight"
        Me.lblFreight.TabIndex = 4
        Me.lblFreight.Text = "Freight"
        '
        'editOrderID
        '
        Me.editOrderID.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.objDsOrders, "Orders.OrderID"))
        Me.editOrderID.Location = New System.Drawing.Point(120, 45)
        Me.editOrderID.Name = "editOrderID"
        Me.editOrderID.ReadOnly = True
        Me.editOrderID.Size = New System.Drawing.Size(190, 20)
        Me.editOrderID.TabIndex = 5
        '
        'editOrderDate
        '
        Me.editOrderDate.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.objDsOrders, "Orders.OrderDate"))
        Me.editOrderDate.Location = New System.Drawing.Point(120, 75)
        Me.editOrderDate.Name = "editOrderDate"
        Me.editOrderDate.Size = New System.Drawing.Size(190, 20)
        Me.editOrderDate.TabIndex = 6
        '
        'editFreight
        '
        Me.editFreight.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.objDsOrders, "Orders.Freight"))
        Me.editFreight.Location = New System.Drawing.Point(120, 105)
        Me.editFreight.Name = "editFreight"
        Me.editFreight.Size = New System.Drawing.Size(190, 20)
        Me.editFreight.TabIndex = 7
        '
        'btnNavFirst
        '
        Me.btnNavFirst.Location = New System.Drawing.Point(10, 140)
        Me.btnNavFirst.Name = "btnNavFirst"
        Me.btnNavFirst.Size = New System.Drawing.Size(40, 23)
        Me.btnNavFirst.TabIndex = 8
        Me.btnNavFirst.Text = "<<"
        '
        'btnNavPrev
        '
        Me.btnNavPrev.Location = New System.Drawing.Point(55, 140)
        Me.btnNavPrev.Name = "btnNavPrev"
        Me.btnNavPrev.Size = New System.Drawing.Size(35, 23)
        Me.btnNavPrev.TabIndex = 9
        Me.btnNavPrev.Text = "<"
        '
        'lblNavLocation
        '
        Me.lblNavLocation.Location = New System.Drawing.Point(95, 140)
        Me.lblNavLocation.Name = "lblNavLocation"
        Me.lblNavLocation.Size = New System.Drawing.Size(125, 23)
        Me.lblNavLocation.TabIndex = 10
        Me.lblNavLocation.Text = "No Records"
        Me.lblNavLocation.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnNavNext
        '
        Me.btnNavNext.Location = New System.Drawing.Point(225, 140)
        Me.btnNavNext.Name = "btnNavNext"
        Me.btnNavNext.Size = New System.Drawing.Size(35, 23)
        Me.btnNavNext.TabIndex = 11
        Me.btnNavNext.Text = ">"
        '
        'btnLast
        '
        Me.btnLast.Location = New System.Drawing.Point(265, 140)
        Me.btnLast.Name = "btnLast"
        Me.btnLast.Size = New System.Drawing.Size(40, 23)
        Me.btnLast.TabIndex = 12
        Me.btnLast.Text = ">>"
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(10, 175)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.TabIndex = 13
        Me.btnAdd.Text = "&Add"
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(95, 175)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.TabIndex = 14
        Me.btnDelete.Text = "&Delete"
        '
        'DataForm1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(320, 210)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnLoad, Me.btnUpdate, Me.lblOrderID, Me.lblOrderDate, Me.lblFreight, Me.editOrderID, Me.editOrderDate, Me.editFreight, Me.btnNavFirst, Me.btnNavPrev, Me.lblNavLocation, Me.btnNavNext, Me.btnLast, Me.btnAdd, Me.btnDelete})
        Me.Name = "DataForm1"
        Me.Text = "DataForm1"
        CType(Me.objDsOrders, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
