Partial Class DataForm2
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
    Friend WithEvents objTableStylegrdOrdersOrders As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents objColumnStylegrdOrdersOrderID As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents btnCancelAll As System.Windows.Forms.Button
    Friend WithEvents objDsOrders As DsOrders
    Friend WithEvents objColumnStylegrdOrdersOrderDate As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents grdOrders As System.Windows.Forms.DataGrid
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents btnLoad As System.Windows.Forms.Button
    Friend WithEvents objColumnStylegrdOrdersFreight As System.Windows.Forms.DataGridTextBoxColumn
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.objDsOrders = New DsOrders
        Me.btnLoad = New System.Windows.Forms.Button
        Me.btnUpdate = New System.Windows.Forms.Button
        Me.btnCancelAll = New System.Windows.Forms.Button
        Me.grdOrders = New System.Windows.Forms.DataGrid
        Me.objTableStylegrdOrdersOrders = New System.Windows.Forms.DataGridTableStyle
        Me.objColumnStylegrdOrdersFreight = New System.Windows.Forms.DataGridTextBoxColumn
        Me.objColumnStylegrdOrdersOrderDate = New System.Windows.Forms.DataGridTextBoxColumn
        Me.objColumnStylegrdOrdersOrderID = New System.Windows.Forms.DataGridTextBoxColumn
        CType(Me.objDsOrders, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdOrders, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'objDsOrders
        '
        Me.objDsOrders.DataSetName = "DsOrders"
        Me.objDsOrders.Locale = New System.Globalization.CultureInfo("en-US")
        Me.objDsOrders.Namespace = "http://www.tempuri.org/DsOrders.xsd"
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
        Me.btnUpdate.Location = New System.Drawing.Point(315, 10)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.TabIndex = 1
        Me.btnUpdate.Text = "&Update"
        '
        'btnCancelAll
        '
        Me.btnCancelAll.Location = New System.Drawing.Point(315, 43)
        Me.btnCancelAll.Name = "btnCancelAll"
        Me.btnCancelAll.TabIndex = 2
        Me.btnCancelAll.Text = "Ca&ncel All"
        '
        'grdOrders
        '
        Me.grdOrders.DataMember = "Orders"
        Me.grdOrders.DataSource = Me.objDsOrders
        Me.grdOrders.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdOrders.Location = New System.Drawing.Point(10, 76)
        Me.grdOrders.Name = "grdOrders"
        Me.grdOrders.Size = New System.Drawing.Size(380, 164)
        Me.grdOrders.TabIndex = 3
        Me.grdOrders.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.objTableStylegrdOrdersOrders})
        '
        'objTableStylegrdOrdersOrders
        '
        Me.objTableStylegrdOrdersOrders.DataGrid = Me.grdOrders
        Me.objTableStylegrdOrdersOrders.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.objColumnStylegrdOrdersFreight, Me.objColumnStylegrdOrdersOrderDate, Me.objColumnStylegrdOrdersOrderID})
        Me.objTableStylegrdOrdersOrders.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.objTableStylegrdOrdersOrders.MappingName = "Orders"
        '
        'objColumnStylegrdOrdersFreight
        '
        Me.objColumnStylegrdOrdersFreight.Format = ""
        Me.objColumnStylegrdOrdersFreight.FormatInfo = Nothing
        Me.objColumnStylegrdOrdersFreight.HeaderText = "Freight"
        Me.objColumnStylegrdOrdersFreight.MappingName = "Freight"
        Me.objColumnStylegrdOrdersFreight.Width = 75
        '
        'objColumnStylegrdOrdersOrderDate
        '
        Me.objColumnStylegrdOrdersOrderDate.Format = ""
        Me.objColumnStylegrdOrdersOrderDate.FormatInfo = Nothing
        Me.objColumnStylegrdOrdersOrderDate.HeaderText = "OrderDate"
        Me.objColumnStylegrdOrdersOrderDate.MappingName = "OrderDate"
        Me.objColumnStylegrdOrdersOrderDate.Width = 75
        '
        'objColumnStylegrdOrdersOrderID
        '
        Me.objColumnStylegrdOrdersOrderID.Format = ""
        Me.objColumnStylegrdOrdersOrderID.FormatInfo = Nothing
        Me.objColumnStylegrdOrdersOrderID.HeaderText = "OrderID"
        Me.objColumnStylegrdOrdersOrderID.MappingName = "OrderID"
        Me.objColumnStylegrdOrdersOrderID.Width = 75
        '
        'DataForm2
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(392, 223)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnLoad, Me.btnUpdate, Me.btnCancelAll, Me.grdOrders})
        Me.Name = "DataForm2"
        Me.Text = "DataForm2"
        CType(Me.objDsOrders, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdOrders, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
