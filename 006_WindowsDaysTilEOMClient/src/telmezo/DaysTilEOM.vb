' A SOAP client proxy for one remote operation that takes a date string and a user id and returns
' an integer. The class inherits HTTP transport and SOAP serialization from
' SoapHttpClientProtocol. Callers use either the blocking call or the Begin/End pair, handing the
' IAsyncResult from Begin to End.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WindowsDaysTilEOMClient.telmezo
    
    <System.Web.Services.WebServiceBindingAttribute(Name:="DaysTilEOMSoap", [Namespace]:="http://www.meldedex.com/DaysTilEOM"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class DaysTilEOM
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        Public Sub New()
            MyBase.New
            ' Every new instance points at this fixed endpoint until a caller reassigns Url.
            Me.Url = "http://telmezo/daystileom/daystileom.asmx"
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.meldedex.com/DaysTilEOM/DaysTilEOM", RequestNamespace:="http://www.meldedex.com/DaysTilEOM", ResponseNamespace:="http://www.meldedex.com/DaysTilEOM", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DaysTilEOM(ByVal indate As String, ByVal userid As String) As Integer
            ' Invoke looks up this class's method by name to read the attribute above, then sends
            ' both arguments in this order.
            Dim results() As Object = Me.Invoke("DaysTilEOM", New Object() {indate, userid})
            ' The first element holds the returned value, converted to Integer.
            Return CType(results(0),Integer)
        End Function
        
        Public Function BeginDaysTilEOM(ByVal indate As String, ByVal userid As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DaysTilEOM", New Object() {indate, userid}, callback, asyncState)
        End Function
        
        Public Function EndDaysTilEOM(ByVal asyncResult As System.IAsyncResult) As Integer
            ' EndInvoke waits for the reply if it has not yet arrived, and surfaces any SOAP fault
            ' as an exception.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Integer)
        End Function
    End Class
End Namespace
