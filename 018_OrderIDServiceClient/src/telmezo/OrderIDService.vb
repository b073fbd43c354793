' Calls a remote SOAP web service with three operations, Freight, Items and TotalPrice, each
' sending one string and receiving a Decimal or a DataSet. Every operation has a blocking method
' plus a Begin/End pair, where the IAsyncResult from Begin must be handed to the matching End to
' obtain the value. All of them go through the Invoke, BeginInvoke and EndInvoke methods inherited
' from SoapHttpClientProtocol, which build each message from the method attributes and post it to
' Url.
Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace telmezo 
    
    ''' <summary>
    ''' The binding namespace qualifies the element names in every request and response, so it has
    ''' to match the one the service declares.
    ''' </summary>
    <System.Web.Services.WebServiceBindingAttribute(Name:="OrderIDServiceSoap", [Namespace]:="http://EvteNix/OrderIDService"), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class OrderIDService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '<remarks/>
        Public Sub New()
            MyBase.New
            ' Url is only a starting value; callers may assign another endpoint before a call,
            ' since each request reads it when it is sent.
            Me.Url = "http://orderservice.example/OrderIDService/OrderIDService.asmx"
        End Sub
        
        '<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://EvteNix/OrderIDService/Freight", RequestNamespace:="http://EvteNix/OrderIDService", ResponseNamespace:="http://EvteNix/OrderIDService", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Freight(ByVal str1 As String) As Decimal
            ' Invoke reads this method's SoapDocumentMethod attribute, wraps str1 in an element
            ' named after the operation, waits for the reply and returns the outputs with the
            ' return value at index zero.
            Dim results() As Object = Me.Invoke("Freight", New Object() {str1})
            Return CType(results(0),Decimal)
        End Function
        
        '<remarks/>
        Public Function BeginFreight(ByVal str1 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Returns at once; callback may be Nothing, and asyncState comes back through the
            ' result's AsyncState property.
            Return Me.BeginInvoke("Freight", New Object() {str1}, callback, asyncState)
        End Function
        
        '<remarks/>
        Public Function EndFreight(ByVal asyncResult As System.IAsyncResult) As Decimal
            ' EndInvoke blocks until the reply arrives and rethrows any SOAP fault or transport
            ' error here rather than in BeginFreight.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Decimal)
        End Function
        
        '<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://EvteNix/OrderIDService/Items", RequestNamespace:="http://EvteNix/OrderIDService", ResponseNamespace:="http://EvteNix/OrderIDService", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Items(ByVal str1 As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("Items", New Object() {str1})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '<remarks/>
        Public Function BeginItems(ByVal str1 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Items", New Object() {str1}, callback, asyncState)
        End Function
        
        '<remarks/>
        Public Function EndItems(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            ' Must receive the IAsyncResult returned by BeginItems; the DataSet is cast directly,
            ' so a Nothing reply stays Nothing.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://EvteNix/OrderIDService/TotalPrice", RequestNamespace:="http://EvteNix/OrderIDService", ResponseNamespace:="http://EvteNix/OrderIDService", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TotalPrice(ByVal str1 As String) As Decimal
            Dim results() As Object = Me.Invoke("TotalPrice", New Object() {str1})
            Return CType(results(0),Decimal)
        End Function
        
        '<remarks/>
        Public Function BeginTotalPrice(ByVal str1 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("TotalPrice", New Object() {str1}, callback, asyncState)
        End Function
        
        '<remarks/>
        Public Function EndTotalPrice(ByVal asyncResult As System.IAsyncResult) As Decimal
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Decimal)
        End Function
    End Class
End Namespace
