Partial Class Form2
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
    Friend WithEvents Dataset31 As DatasetForms.Dataset3
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Dataset21 As DatasetForms.Dataset2
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Dataset21 = New DatasetForms.Dataset2()
        Me.Dataset31 = New DatasetForms.Dataset3()
        CType(Me.Dataset21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dataset31, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(96, 154)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.TabIndex = 8
        Me.TextBox1.Text = "TextBox1"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(96, 124)
        Me.Button2.Name = "Button2"
        Me.Button2.TabIndex = 7
        Me.Button2.Text = "Button2"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(96, 94)
        Me.Button1.Name = "Button1"
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "Button1"
        '
        'Dataset21
        '
        Me.Dataset21.DataSetName = "Dataset2"
        Me.Dataset21.Locale = New System.Globalization.CultureInfo("en-US")
        Me.Dataset21.Namespace = "http://tempuri.org/Dataset2.xsd"
        '
        'Dataset31
        '
        Me.Dataset31.DataSetName = "Dataset3"
        Me.Dataset31.Locale = New System.Globalization.CultureInfo("en-US")
        Me.Dataset31.Namespace = "http://tempuri.org/Dataset3.xsd"
        '
        'Form2
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(292, 273)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.TextBox1, Me.Button2, Me.Button1})
        Me.Name = "Form2"
        Me.Text = "Form2"
        CType(Me.Dataset21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dataset31, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
