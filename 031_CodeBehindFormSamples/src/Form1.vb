Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Debug.WriteLine("from Sub New")
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Do something when the form is being loaded.
        Debug.WriteLine("from Form1 Load event")
    End Sub

    ''' <summary>
    ''' Closing runs before Closed. Setting e.Cancel here would keep the form open, and Closed would
    ''' then not be logged.
    ''' </summary>
    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Debug.WriteLine("from Form1 Closing event")
    End Sub

    Private Sub Form1_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        Debug.WriteLine("from Form1 Closed event")
    End Sub
End Class
