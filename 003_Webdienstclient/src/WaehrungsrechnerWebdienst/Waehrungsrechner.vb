' SOAP client for a currency conversion service: it sends a euro amount and returns the service's
' single result as an untyped Object. The synchronous method waits for the reply. The Begin/End
' pair splits that same call: the caller starts it with a callback and state, then passes the
' returned IAsyncResult to the End method to collect the value. All three methods go through the
' base class's Invoke machinery under the same operation name.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WaehrungsrechnerWebdienst
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="WaehrungsrechnerSoap", [Namespace]:="http://tempuri.org/WaehrungsrechnerWebdienst/Service1")>  _
    Public Class Waehrungsrechner
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        Public Sub New()
            MyBase.New
            ' Each new instance targets this fixed endpoint unless the caller changes Url
            ' afterwards.
            Me.Url = "http://currencyserver.example/WaehrungsrechnerWebdienst/Waehrungsrechner.asmx"
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WaehrungsrechnerWebdienst/Service1/konvertiereWaehrung", RequestNamespace:="http://tempuri.org/WaehrungsrechnerWebdienst/Service1", ResponseNamespace:="http://tempuri.org/WaehrungsrechnerWebdienst/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function konvertiereWaehrung(ByVal euro As Double) As Object
            ' The euro amount travels as the only parameter, so results(0) holds the service's
            ' return value.
            Dim results() As Object = Me.Invoke("konvertiereWaehrung", New Object() {euro})
            Return CType(results(0),Object)
        End Function
        
        Public Function BeginkonvertiereWaehrung(ByVal euro As Double, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("konvertiereWaehrung", New Object() {euro}, callback, asyncState)
        End Function
        
        Public Function EndkonvertiereWaehrung(ByVal asyncResult As System.IAsyncResult) As Object
            ' Needs the IAsyncResult that BeginkonvertiereWaehrung returned; as with the
            ' synchronous call, element zero holds the converted amount.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Object)
        End Function
    End Class
    
End Namespace
