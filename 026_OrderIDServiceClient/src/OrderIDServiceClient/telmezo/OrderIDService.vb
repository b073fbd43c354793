' Acts as a SOAP client proxy for a remote order service exposing three operations (Freight,
' Items, TotalPrice), each taking one string argument. Every operation has a blocking method that
' calls Invoke and a Begin/End pair built on BeginInvoke/EndInvoke. The base protocol class
' returns response values as an object array, and each method casts its first element to the
' declared return type. The Url set in the constructor is shared by all calls, so it must be
' changed before a call for that call to use a different endpoint.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace OrderIDServiceClient.telmezo
    
    ''' <summary>
    ''' The binding name and namespace here must agree with the service description, and every
    ''' method attribute below reuses the same namespace for its request and response elements.
    ''' </summary>
    <System.Web.Services.WebServiceBindingAttribute(Name:="OrderIDServiceSoap", [Namespace]:="http://CABXmlServices/OrderIDService"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class OrderIDService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        Public Sub New()
            MyBase.New
            ' Default endpoint; callers may reassign Url after construction, since each Invoke
            ' reads the current value.
            Me.Url = "http://orderserver.example/OrderIDService/OrderIDService.asmx"
        End Sub
        
        ''' <summary>
        ''' Literal use with Wrapped style makes the parameter name str1 the XML element name inside
        ''' the request wrapper, so renaming the parameter changes the message sent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://CABXmlServices/OrderIDService/Freight", RequestNamespace:="http://CABXmlServices/OrderIDService", ResponseNamespace:="http://CABXmlServices/OrderIDService", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Freight(ByVal str1 As String) As Decimal
            ' Invoke blocks until the response arrives; the operation name must match the method
            ' carrying the attribute above.
            Dim results() As Object = Me.Invoke("Freight", New Object() {str1})
            Return CType(results(0),Decimal)
        End Function
        
        Public Function BeginFreight(ByVal str1 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Returns at once; the callback runs when the call completes, and the same
            ' IAsyncResult must be passed to EndFreight.
            Return Me.BeginInvoke("Freight", New Object() {str1}, callback, asyncState)
        End Function
        
        Public Function EndFreight(ByVal asyncResult As System.IAsyncResult) As Decimal
            ' EndInvoke waits if the call is still running and raises any fault the service
            ' returned.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Decimal)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://CABXmlServices/OrderIDService/Items", RequestNamespace:="http://CABXmlServices/OrderIDService", ResponseNamespace:="http://CABXmlServices/OrderIDService", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Items(ByVal str1 As String) As System.Data.DataSet
            ' The response is deserialized into a DataSet, which is then returned after the cast.
            Dim results() As Object = Me.Invoke("Items", New Object() {str1})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginItems(ByVal str1 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Pair with EndItems using the returned IAsyncResult.
            Return Me.BeginInvoke("Items", New Object() {str1}, callback, asyncState)
        End Function
        
        Public Function EndItems(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://CABXmlServices/OrderIDService/TotalPrice", RequestNamespace:="http://CABXmlServices/OrderIDService", ResponseNamespace:="http://CABXmlServices/OrderIDService", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TotalPrice(ByVal str1 As String) As Decimal
            ' Same single-argument, first-result pattern as Freight, returning a Decimal.
            Dim results() As Object = Me.Invoke("TotalPrice", New Object() {str1})
            Return CType(results(0),Decimal)
        End Function
        
        Public Function BeginTotalPrice(ByVal str1 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Pair with EndTotalPrice using the returned IAsyncResult.
            Return Me.BeginInvoke("TotalPrice", New Object() {str1}, callback, asyncState)
        End Function
        
        Public Function EndTotalPrice(ByVal asyncResult As System.IAsyncResult) As Decimal
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Decimal)
        End Function
    End Class
    
End Namespace
