Partial Class DataForm4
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
    Friend WithEvents grdOrder_Totals As System.Windows.Forms.DataGrid
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.btnLoad = New System.Windows.Forms.Button
        Me.grdOrders = New System.Windows.Forms.DataGrid
        Me.grdOrder_Totals = New System.Windows.Forms.DataGrid
        CType(Me.grdOrders, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdOrder_Totals, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'grdOrder_Totals
        '
        Me.grdOrder_Totals.CaptionText = "Order Totals"
        Me.grdOrder_Totals.DataMember = ""
        Me.grdOrder_Totals.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdOrder_Totals.Location = New System.Drawing.Point(10, 215)
        Me.grdOrder_Totals.Name = "grdOrder_Totals"
        Me.grdOrder_Totals.ReadOnly = True
        Me.grdOrder_Totals.Size = New System.Drawing.Size(380, 80)
        Me.grdOrder_Totals.TabIndex = 2
        '
        'DataForm4
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(400, 305)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnLoad, Me.grdOrders, Me.grdOrder_Totals})
        Me.Name = "DataForm4"
        Me.Text = "DataForm4"
        CType(Me.grdOrders, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdOrder_Totals, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
