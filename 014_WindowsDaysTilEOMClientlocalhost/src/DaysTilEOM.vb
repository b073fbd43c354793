' Calls a remote SOAP web service that takes a date string and a user id and returns an integer,
' either synchronously or through a Begin/End asynchronous pair. Both paths send the same
' operation name and argument order, and each returns the first response element converted to
' Integer.
Option Strict Off
Option Explicit On 

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


<System.Web.Services.WebServiceBindingAttribute(Name:="DaysTilEOMSoap", [Namespace]:="http://devgroup.example/DaysTilEOM"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class DaysTilEOM
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    Public Sub New()
        MyBase.New
        ' The default endpoint is on the local machine; callers can reassign Url before calling to
        ' reach another host.
        Me.Url = "http://localhost/DaysTilEOM/DaysTilEOM.asmx"
    End Sub
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://devgroup.example/DaysTilEOM/DaysTilEOM", RequestNamespace:="http://devgroup.example/DaysTilEOM", ResponseNamespace:="http://devgroup.example/DaysTilEOM", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function DaysTilEOM(ByVal indate As String, ByVal userid As String) As Integer
        ' Arguments are passed in the order indate, userid, matching this method's parameter list.
        Dim results() As Object = Me.Invoke("DaysTilEOM", New Object() {indate, userid})
        Return CType(results(0),Integer)
    End Function
    
    Public Function BeginDaysTilEOM(ByVal indate As String, ByVal userid As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Returns at once; the result is only available by passing the returned IAsyncResult to
        ' EndDaysTilEOM.
        Return Me.BeginInvoke("DaysTilEOM", New Object() {indate, userid}, callback, asyncState)
    End Function
    
    Public Function EndDaysTilEOM(ByVal asyncResult As System.IAsyncResult) As Integer
        ' EndInvoke waits for the call to finish, and results(0) holds the service's return value.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),Integer)
    End Function
End Class
