''' <summary>Typed DataSet that Form2 only creates.</summary>
Public Class Dataset2
    Inherits DataSet
End Class
