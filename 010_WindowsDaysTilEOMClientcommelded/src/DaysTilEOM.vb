' Calls a remote SOAP web service operation that takes a date string and a user id and returns an
' integer. The operation can be called synchronously, or asynchronously by calling BeginDaysTilEOM
' and then passing its IAsyncResult to EndDaysTilEOM.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

<System.Web.Services.WebServiceBindingAttribute(Name:="DaysTilEOMSoap", [Namespace]:="http://www.meldedex.com/DaysTilEOM"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class DaysTilEOM
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

    Public Sub New()
        MyBase.New
        ' This sets the default endpoint; callers can overwrite Url before calling.
        Me.Url = "http://www.meldedex.com/DeployedDaysTilEOM/DaysTilEOM.asmx"
    End Sub

    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.meldedex.com/DaysTilEOM/DaysTilEOM", RequestNamespace:="http://www.meldedex.com/DaysTilEOM", ResponseNamespace:="http://www.meldedex.com/DaysTilEOM", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function DaysTilEOM(ByVal indate As String, ByVal userid As String) As Integer
        ' Invoke builds a wrapped literal request from the attribute above, and the array order
        ' must match the service's parameter order.
        Dim results() As Object = Me.Invoke("DaysTilEOM", New Object() {indate, userid})
        ' The return value comes back as the first element of the results array.
        Return CType(results(0),Integer)
    End Function

    Public Function BeginDaysTilEOM(ByVal indate As String, ByVal userid As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("DaysTilEOM", New Object() {indate, userid}, callback, asyncState)
    End Function

    Public Function EndDaysTilEOM(ByVal asyncResult As System.IAsyncResult) As Integer
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),Integer)
    End Function
End Class
