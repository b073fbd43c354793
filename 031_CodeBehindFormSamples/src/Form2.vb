Public Class Form2

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' The button captions are set here at run time and replace the designer's placeholder text.
    ''' </summary>
    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'how to set the size and location of a form.

        Button1.Text = "+ Height"
        Button2.Text = "- Height"
        Button3.Text = "+ Width"
        Button4.Text = "- Width"
        Button5.Text = "+ Left"
        Button6.Text = "+ Right"

        'Form should open in the middle of the screen
        Me.CenterToScreen()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Each click changes the outer height by 50 pixels, for example from 300 to 350.
        Me.Height += 50
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Height -= 50
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Width += 50
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Width -= 50
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Each click moves the form 50 pixels toward the left edge of the screen.
        Me.Left -= 50
        Me.DesktopLocation = New Point(Me.Left, Me.Top)

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Me.Left += 50
        Me.DesktopLocation = New Point(Me.Left, Me.Top)
    End Sub
End Class
