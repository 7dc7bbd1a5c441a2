' Wraps a remote SOAP service that reports the server's current time, in UTC and local forms and
' in string, Double and Integer encodings, so callers can use it like local methods. Each
' operation comes in three shapes: a blocking call through Invoke, and a Begin/End pair through
' BeginInvoke and EndInvoke for asynchronous use. Every call sends an empty argument list and
' takes element zero of the returned object array as its result, cast to the declared type. The
' only state is the inherited endpoint Url set at construction, which callers may change before
' any call.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace TimeService
    
    ''' <summary>
    ''' The binding name and namespace must agree with the service description. Each method's
    ''' SOAPAction and element namespaces below use the same namespace, so changing one without the
    ''' others leaves requests the service will not match. DebuggerStepThrough keeps the debugger
    ''' from stepping into these proxy members.
    ''' </summary>
    <System.Web.Services.WebServiceBindingAttribute(Name:="ServerTimeSoap", [Namespace]:="http://services.pelsania.com"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class ServerTime
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' This is the only constructor, and it fixes the endpoint to a local path. When deployed
        ''' elsewhere, Url must be reassigned on the instance before the first call.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = "http://localhost/VSM/gs0207-WebServices/TimeService/ServerTime.asmx"
        End Sub
        
        ''' <summary>
        ''' Document/literal with Wrapped parameters means the request body is a single element
        ''' named after the operation. The response is unwrapped into the results array that Invoke
        ''' returns.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.pelsania.com/GetUTC", RequestNamespace:="http://services.pelsania.com", ResponseNamespace:="http://services.pelsania.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUTC() As String
            ' New Object(-1) {} has an upper bound of -1, so it is a zero-length array and the
            ' operation takes no arguments. Invoke blocks until the reply arrives and throws a
            ' SoapException when the service returns a fault.
            Dim results() As Object = Me.Invoke("GetUTC", New Object(-1) {})
            ' The wrapped response holds its one return value at index 0. A value that cannot
            ' convert to String raises InvalidCastException here, not inside the service call.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Starts the same request without blocking. The callback, which may be Nothing, runs when
        ''' the reply arrives, and asyncState is handed back through the IAsyncResult.
        ''' </summary>
        Public Function BeginGetUTC(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetUTC", New Object(-1) {}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Pass the IAsyncResult from BeginGetUTC. This waits if the call has not finished and
        ''' rethrows any failure the call met, then applies the same index-0 cast as the blocking
        ''' form.
        ''' </summary>
        Public Function EndGetUTC(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.pelsania.com/GetUTCSerial", RequestNamespace:="http://services.pelsania.com", ResponseNamespace:="http://services.pelsania.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUTCSerial() As Double
            ' Follows the same pattern as GetUTC, but the single result is cast to Double, so a
            ' fractional part in the value is kept.
            Dim results() As Object = Me.Invoke("GetUTCSerial", New Object(-1) {})
            Return CType(results(0),Double)
        End Function
        
        Public Function BeginGetUTCSerial(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetUTCSerial", New Object(-1) {}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Pass only the handle from BeginGetUTCSerial, because the results of another operation
        ''' would still be cast to Double.
        ''' </summary>
        Public Function EndGetUTCSerial(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Double)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.pelsania.com/GetUTCInt", RequestNamespace:="http://services.pelsania.com", ResponseNamespace:="http://services.pelsania.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUTCInt() As Integer
            ' As with the other blocking calls, a network or HTTP failure surfaces as an exception
            ' from Invoke. A caller issuing several of these in a row therefore stops at the first
            ' one that fails.
            Dim results() As Object = Me.Invoke("GetUTCInt", New Object(-1) {})
            Return CType(results(0),Integer)
        End Function
        
        Public Function BeginGetUTCInt(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetUTCInt", New Object(-1) {}, callback, asyncState)
        End Function
        
        Public Function EndGetUTCInt(ByVal asyncResult As System.IAsyncResult) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' The Dts operations return a String like GetUTC does. The service alone decides its
        ''' format, and the proxy passes it through unchanged.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.pelsania.com/GetUTCDts", RequestNamespace:="http://services.pelsania.com", ResponseNamespace:="http://services.pelsania.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUTCDts() As String
            Dim results() As Object = Me.Invoke("GetUTCDts", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginGetUTCDts(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetUTCDts", New Object(-1) {}, callback, asyncState)
        End Function
        
        Public Function EndGetUTCDts(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The Local group mirrors the UTC group operation for operation, differing only in the
        ''' operation name sent. A change to one group's pattern should be copied to the other.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.pelsania.com/GetLocal", RequestNamespace:="http://services.pelsania.com", ResponseNamespace:="http://services.pelsania.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLocal() As String
            Dim results() As Object = Me.Invoke("GetLocal", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginGetLocal(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetLocal", New Object(-1) {}, callback, asyncState)
        End Function
        
        Public Function EndGetLocal(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.pelsania.com/GetLocalSerial", RequestNamespace:="http://services.pelsania.com", ResponseNamespace:="http://services.pelsania.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLocalSerial() As Double
            Dim results() As Object = Me.Invoke("GetLocalSerial", New Object(-1) {})
            Return CType(results(0),Double)
        End Function
        
        Public Function BeginGetLocalSerial(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetLocalSerial", New Object(-1) {}, callback, asyncState)
        End Function
        
        Public Function EndGetLocalSerial(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Each call opens its own request. Fetching several values means one round trip per call,
        ''' so the values can reflect slightly different moments on the server.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.pelsania.com/GetLocalInt", RequestNamespace:="http://services.pelsania.com", ResponseNamespace:="http://services.pelsania.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLocalInt() As Integer
            Dim results() As Object = Me.Invoke("GetLocalInt", New Object(-1) {})
            Return CType(results(0),Integer)
        End Function
        
        Public Function BeginGetLocalInt(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetLocalInt", New Object(-1) {}, callback, asyncState)
        End Function
        
        Public Function EndGetLocalInt(ByVal asyncResult As System.IAsyncResult) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Integer)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.pelsania.com/GetLocalDts", RequestNamespace:="http://services.pelsania.com", ResponseNamespace:="http://services.pelsania.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLocalDts() As String
            Dim results() As Object = Me.Invoke("GetLocalDts", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginGetLocalDts(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetLocalDts", New Object(-1) {}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' As with every End method here, call it once per Begin call, passing that call's
        ''' IAsyncResult.
        ''' </summary>
        Public Function EndGetLocalDts(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
    End Class
End Namespace
