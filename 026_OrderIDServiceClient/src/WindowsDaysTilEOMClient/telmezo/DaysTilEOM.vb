' Client-side SOAP proxy that calls a remote DaysTilEOM operation over HTTP, sending a date string
' and a user id and getting back an integer. The call is available both synchronously and as a
' Begin/End asynchronous pair. The IAsyncResult from BeginDaysTilEOM must be passed to
' EndDaysTilEOM to get the result.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WindowsDaysTilEOMClient.telmezo
    
    <System.Web.Services.WebServiceBindingAttribute(Name:="DaysTilEOMSoap", [Namespace]:="http://services.example/DaysTilEOM"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DaysTilEOM
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        Public Sub New()
            MyBase.New
            ' Default endpoint; callers can change Url before calling.
            Me.Url = "http://appserver.example/daystileom/daystileom.asmx"
        End Sub
        
        ''' <summary>
        ''' Wrapped literal style places both arguments inside one request element in the service
        ''' namespace.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/DaysTilEOM/DaysTilEOM", RequestNamespace:="http://services.example/DaysTilEOM", ResponseNamespace:="http://services.example/DaysTilEOM", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DaysTilEOM(ByVal indate As String, ByVal userid As String) As Integer
            ' The array order must match the parameter order, because Invoke serializes by
            ' position.
            Dim results() As Object = Me.Invoke("DaysTilEOM", New Object() {indate, userid})
            Return CType(results(0),Integer)
        End Function
        
        Public Function BeginDaysTilEOM(ByVal indate As String, ByVal userid As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DaysTilEOM", New Object() {indate, userid}, callback, asyncState)
        End Function
        
        Public Function EndDaysTilEOM(ByVal asyncResult As System.IAsyncResult) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' EndInvoke blocks until the call finishes; the first element of results is the
            ' integer return value.
            Return CType(results(0),Integer)
        End Function
    End Class
End Namespace
