/*
 * Asks a SOAP service on the host teldato for an integer from two strings, indate and userid,
 * either blocking or asynchronously. Every request targets the URL assigned in the constructor and
 * uses the message layout the attributes declare.
 */
#pragma warning disable 1591

namespace WindowsDaysTilEOMClient.teldato {
    using System;
    using System.Web.Services;
    using System.Diagnostics;
    using System.Web.Services.Protocols;
    using System.Xml.Serialization;
    using System.ComponentModel;
    
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Web.Services.WebServiceBindingAttribute(Name="DaysTilEOMSoap", Namespace="http://www.meldedex.com/DaysTilEOM")]
    public class DaysTilEOM : System.Web.Services.Protocols.SoapHttpClientProtocol {
        
        public DaysTilEOM() {
            // Calls go to this address unless Url is changed first; change it before calling to
            // target another host.
            this.Url = "http://teldato/deployeddaystileom/daystileom.asmx";
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.meldedex.com/DaysTilEOM/DaysTilEOM", RequestElementName="DaysTilEOM", RequestNamespace="http://www.meldedex.com/DaysTilEOM", ResponseElementName="DaysTilEOMResponse", ResponseNamespace="http://www.meldedex.com/DaysTilEOM", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("DaysTilEOMResult")]
        public int GetDaysTilEOM(string indate, string userid) {
            // Arguments are positional: swapping indate and userid here would put each value in
            // the other's request element.
            object[] results = this.Invoke("GetDaysTilEOM", new object[] {
                        indate,
                        userid});
            return ((int)(results[0]));
        }
        
        public System.IAsyncResult BeginDaysTilEOM(string indate, string userid, System.AsyncCallback callback, object asyncState) {
            // Returns at once; callback runs when the reply arrives, and asyncState comes back
            // through the IAsyncResult.
            return this.BeginInvoke("GetDaysTilEOM", new object[] {
                        indate,
                        userid}, callback, asyncState);
        }
        
        public int EndDaysTilEOM(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            // results has one entry because the operation has one return value and no out
            // parameters.
            return ((int)(results[0]));
        }
    }
}

#pragma warning restore 1591
