Partial Class DataForm3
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
    Friend WithEvents btnLoad As System.Windows.Forms.Button
    Friend WithEvents grdOrders As System.Windows.Forms.DataGrid
    Friend WithEvents grdOrder_Details As System.Windows.Forms.DataGrid
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.btnLoad = New System.Windows.Forms.Button
        Me.grdOrders = New System.Windows.Forms.DataGrid
        Me.grdOrder_Details = New System.Windows.Forms.DataGrid
        CType(Me.grdOrders, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdOrder_Details, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnLoad
        '
        Me.btnLoad.Location = New System.Drawing.Point(10, 10)
        Me.btnLoad.Name = "btnLoad"
        Me.btnLoad.TabIndex = 0
        Me.btnLoad.Text = "&Load"
        '
        'grdOrders
        '
        Me.grdOrders.AllowNavigation = False
        Me.grdOrders.CaptionText = "Orders"
        Me.grdOrders.DataMember = ""
        Me.grdOrders.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdOrders.Location = New System.Drawing.Point(10, 45)
        Me.grdOrders.Name = "grdOrders"
        Me.grdOrders.ReadOnly = True
        Me.grdOrders.Size = New System.Drawing.Size(380, 160)
        Me.grdOrders.TabIndex = 1
        '
        'grdOrder_Details
        '
        Me.grdOrder_Details.CaptionText = "Order Details"
        Me.grdOrder_Details.DataMember = ""
        Me.grdOrder_Details.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdOrder_Details.Location = New System.Drawing.Point(10, 215)
        Me.grdOrder_Details.Name = "grdOrder_Details"
        Me.grdOrder_Details.ReadOnly = True
        Me.grdOrder_Details.Size = New System.Drawing.Size(380, 140)
        Me.grdOrder_Details.TabIndex = 2
        '
        'DataForm3
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(400, 365)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnLoad, Me.grdOrders, Me.grdOrder_Details})
        Me.Name = "DataForm3"
        Me.Text = "DataForm3"
        CType(Me.grdOrders, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdOrder_Details, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
