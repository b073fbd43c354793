Imports System.Data.OleDb
Imports System.ComponentModel
Imports System.Web.Services

''' <summary>
''' The Namespace value qualifies the SOAP and WSDL messages, so clients built against it stop
''' matching if it changes.
''' </summary>
<WebService(Namespace:="http://EvteNix/OrderIDService", Description:="Freight, Items, and Total Price.")> _
Public Class OrderIDService
  Inherits System.Web.Services.WebService

#Region " Component Designer Generated Code "

  Public Sub New()
    MyBase.New()

    'This call is required by the Component Designer.
    InitializeComponent()

  End Sub

  'Required by the Component Designer
  Private components As System.ComponentModel.IContainer

  'NOTE: The following procedure is required by the Component Designer
  'It can be modified using the Component Designer.  Do not modify it
  'using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
  End Sub

  Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
    'CODEGEN: This procedure is required by the Component Designer
    'Do not remove or modify it using the code editor.
    If disposing Then
      If Not (components Is Nothing) Then
        components.Dispose()
      End If
    End If
    MyBase.Dispose(disposing)
  End Sub

#End Region
  ' DB connection, location hard-coded.
  Dim cnn1 As OleDbConnection = New OleDbConnection( _
     "Provider=Microsoft.Jet.OLEDB.4.0;Data Source = " & _
      "c:\Program Files\Microsoft Office\Office10\Samples\Northwind.mdb")

  ''' <summary>
  ''' Returns 0 when no order matches, because ExecuteScalar then gives Nothing and CDec(Nothing)
  ''' is 0. A null Freight value makes CDec throw.
  ''' </summary>
  <WebMethod()> Public Function Freight(ByVal str1 As String) As Decimal
    Dim cmd1 As New OleDbCommand
    With cmd1
      .Connection = cnn1
      .CommandText = "SELECT Freight " & _
           "FROM Orders WHERE OrderID = ?"
      ' OleDb binds parameters by position, not by name, so each "?" takes the next added value
      ' in order.
      .Parameters.AddWithValue("?", str1)
    End With
    ' Execute the command.
    Dim tmp As Object
    cnn1.Open()
    Try
      tmp = cmd1.ExecuteScalar
    Finally
      cnn1.Close()
    End Try
    Return CDec(tmp)
  End Function

  ''' <summary>
  ''' An unknown order gives an empty table, not an error.
  ''' </summary>
  <WebMethod()> Public Function Items(ByVal str1 As String) As DataSet
    ' Calls the ComputeDas1 function in the Web service.
    Dim das1 As DataSet = ComputeDas1(str1)
    ' Return a DataSet to the client.
    Return das1
  End Function

  <WebMethod()> Public Function TotalPrice(ByVal str1 As String) As Decimal
    ' Calls the ComputeDas1 function in the Web service.
    Dim das1 As DataSet = ComputeDas1(str1)
    Dim drw1 As DataRow
    Dim [Aggregate] As Decimal = 0
    ' Index 2 is ExtendedPrice, the third column in the ComputeDas1 SELECT, so reordering that
    ' list changes what is summed. An order with no detail rows totals 0.
    For Each drw1 In das1.Tables(0).Rows
      [Aggregate] += drw1.Item(2)
    Next drw1
    Return [Aggregate]
  End Function

  ' Function to fill a DataSet with the order's details and
  ' return it to the client.
  Public Function ComputeDas1(ByVal str1 As String) _
                       As DataSet
    ' Define the SELECT statement.
    Dim str1a As String = "SELECT " & _
        "[Order Details].Quantity, " & _
        "ProductName, " & _
        "[Order Details].UnitPrice*[Order Details].Quantity" & _
        "*(1-[Order Details].Discount) AS ExtendedPrice " & _
        "FROM [Order Details] INNER JOIN Products " & _
        "ON [Order Details].ProductID = Products.ProductID " & _
        "WHERE [Order Details].OrderID= ?"

    ' Instantiate a new DataAdapter.
    Dim da1 As OleDbDataAdapter = New _
        OleDbDataAdapter(str1a, cnn1)
    da1.SelectCommand.Parameters.AddWithValue("?", str1)

    ' Add the DataTable to the DataSet.
    Dim das1 As DataSet = New DataSet
    ' Fill opens and closes cnn1 itself when it is closed. ExtendedPrice is
    ' UnitPrice*Quantity*(1-Discount), so 12 units at 14 with a 0.1 discount give 151.2.
    da1.Fill(das1, "OrderDetails")

    ' Return the DataSet.
    Return das1

  End Function

End Class
