<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class Form5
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Dataset11 = New ADONETSamples.Dataset1()
        CType(Me.Dataset11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(6, 142)
        Me.Button10.Name = "Button10"
        Me.Button10.TabIndex = 19
        Me.Button10.Text = "Button10"
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(187, 115)
        Me.Button9.Name = "Button9"
        Me.Button9.TabIndex = 18
        Me.Button9.Text = "Button9"
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(187, 88)
        Me.Button8.Name = "Button8"
        Me.Button8.TabIndex = 17
        Me.Button8.Text = "Button8"
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(187, 61)
        Me.Button7.Name = "Button7"
        Me.Button7.TabIndex = 16
        Me.Button7.Text = "Button7"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(187, 34)
        Me.Button6.Name = "Button6"
        Me.Button6.TabIndex = 15
        Me.Button6.Text = "Button6"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(6, 115)
        Me.Button5.Name = "Button5"
        Me.Button5.TabIndex = 14
        Me.Button5.Text = "Button5"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(6, 88)
        Me.Button4.Name = "Button4"
        Me.Button4.TabIndex = 13
        Me.Button4.Text = "Button4"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(6, 61)
        Me.Button3.Name = "Button3"
        Me.Button3.TabIndex = 12
        Me.Button3.Text = "Button3"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(6, 34)
        Me.Button2.Name = "Button2"
        Me.Button2.TabIndex = 11
        Me.Button2.Text = "Button2"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(6, 7)
        Me.Button1.Name = "Button1"
        Me.Button1.TabIndex = 10
        Me.Button1.Text = "Button1"
        '
        'Dataset11
        '
        Me.Dataset11.DataSetName = "Dataset1"
        Me.Dataset11.Locale = New System.Globalization.CultureInfo("en-US")
        Me.Dataset11.Namespace = "http://tempuri.org/Dataset1.xsd"
        '
        'Form5
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(292, 273)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Button10, Me.Button9, Me.Button8, Me.Button7, Me.Button6, Me.Button5, Me.Button4, Me.Button3, Me.Button2, Me.Button1})
        Me.Name = "Form5"
        Me.Text = "Form5"
        CType(Me.Dataset11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Dataset11 As ADONETSamples.Dataset1
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
End Class
