' Calls a remote SOAP operation that takes a date string and a user id and returns an integer,
' through a blocking call or a Begin/End asynchronous pair.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


<System.Web.Services.WebServiceBindingAttribute(Name:="DaysTilEOMSoap", [Namespace]:="http://www.webservice.example/DaysTilEOM"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class DaysTilEOM
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    Public Sub New()
        MyBase.New
        ' The endpoint is set once here; callers can reassign Url before invoking to reach a
        ' different server.
        Me.Url = "http://appserver.example/deployeddaystileom/daystileom.asmx"
    End Sub
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.webservice.example/DaysTilEOM/DaysTilEOM", RequestNamespace:="http://www.webservice.example/DaysTilEOM", ResponseNamespace:="http://www.webservice.example/DaysTilEOM", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function DaysTilEOM(ByVal indate As String, ByVal userid As String) As Integer
        ' Arguments go positionally in the order the operation declares them, and the integer
        ' result is the first element of the returned array.
        Dim results() As Object = Me.Invoke("DaysTilEOM", New Object() {indate, userid})
        Return CType(results(0),Integer)
    End Function
    
    Public Function BeginDaysTilEOM(ByVal indate As String, ByVal userid As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("DaysTilEOM", New Object() {indate, userid}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Takes the IAsyncResult from BeginDaysTilEOM; EndInvoke waits for the call to finish if
    ''' needed and rethrows any fault it raised.
    ''' </summary>
    Public Function EndDaysTilEOM(ByVal asyncResult As System.IAsyncResult) As Integer
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),Integer)
    End Function
End Class
