Option Strict On
Option Explicit On 
Public Class DataForm2

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        

    End Sub

    Private Sub btnUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Try
            UpdateDataSet()
        Catch ex As System.Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub btnLoad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        Try
            LoadDataSet()
        Catch ex As System.Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnCancelAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelAll.Click
        objDsOrders.RejectChanges()
    End Sub
    Public Sub UpdateDataSet()
        Dim objDataForm1 As New DataForm1
        Dim objChanges As New DsOrders

        ' EndCurrentEdit commits the edit still pending on the current Orders row, so GetChanges
        ' includes it; otherwise changes typed into bound controls would be left out.
        Me.BindingContext.Item(objDsOrders, "Orders").EndCurrentEdit()
        ' GetChanges holds only added, modified or deleted rows, and is Nothing when there are
        ' none, so nothing is sent.
        objChanges = CType(objDsOrders.GetChanges, DsOrders)
        If Not objChanges Is Nothing Then
            Try
                objDataForm1.UpdateDataSource(objChanges)
                ' Merging the changes back brings in any values they hold after the update, then
                ' AcceptChanges marks every row as unchanged.
                objDsOrders.Merge(objChanges)
                objDsOrders.AcceptChanges()
            Catch ex As System.Exception
                Throw ex
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The temporary data set means objDsOrders is cleared only after FillDataSet succeeds.
    ''' </summary>
    Public Sub LoadDataSet()
        Dim objDataForm1 As New DataForm1
        Dim objTempDataSet As New DsOrders

        Try
            objDataForm1.FillDataSet(objTempDataSet)
        Catch ex As System.Exception
            Throw ex
        End Try
        Try
            ' Clear and Merge keep the same instance that the form's controls are bound to.
            Me.objDsOrders.Clear()
            Me.objDsOrders.Merge(objTempDataSet)
        Catch ex As System.Exception
            Throw ex
        End Try
    End Sub

End Class
