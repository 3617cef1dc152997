' Wraps a remote SOAP time service in a client proxy. Each of eight operations gets a blocking
' method and a Begin/End pair for asynchronous calls. The operations cover UTC and local time,
' each as a String, a serial Double, an Integer and a second String form. Every method passes the
' operation name and an empty argument array to the inherited SOAP machinery, which posts to Url
' and returns the deserialized reply with the return value at index 0. The class declares no
' fields of its own, so its only state is the inherited Url and connection settings, and one
' instance can serve many calls.
Option Strict On
Option Explicit On 

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace TimeService
    
    ''' <summary>
    ''' The binding name and namespace must agree with the service description. Every method below
    ''' repeats the same namespace in its SOAP action and element namespaces, so changing one means
    ''' changing all of them.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ServerTimeSoap", [Namespace]:="http://services.sample.example")>  _
    Public Class ServerTime
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' The step-through attributes used throughout make the debugger step over these thin
        ''' wrappers instead of into them.
        ''' </summary>
        <System.Diagnostics.DebuggerStepThroughAttribute()>  _
        Public Sub New()
            MyBase.New
            ' The default endpoint is the local machine. Every later Invoke or BeginInvoke posts
            ' to whatever Url holds at that moment, so reassign it before calling to reach another
            ' host.
            Me.Url = "http://localhost/timeservice/servertime.asmx"
        End Sub
        
        ''' <summary>
        ''' Document/literal with the wrapped style: the request body is one element named after the
        ''' operation in the service namespace, with no child elements because the operation takes
        ''' no parameters.
        ''' </summary>
        <System.Diagnostics.DebuggerStepThroughAttribute(),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.sample.example/GetUTC", RequestNamespace:="http://services.sample.example", ResponseNamespace:="http://services.sample.example", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUTC() As String
            ' Invoke finds this method's SOAP attribute by the name passed, so the string must
            ' equal the proxy method name exactly. New Object(-1) {} has upper bound -1, which
            ' means zero elements, matching the zero parameters. The call blocks until the reply
            ' arrives, and a fault or transport failure surfaces here as an exception.
            Dim results() As Object = Me.Invoke("GetUTC", New Object(-1) {})
            ' Index 0 of the reply array holds the return value. If the reply carries no value,
            ' the result is Nothing.
            Return CType(results(0),String)
        End Function
        
        <System.Diagnostics.DebuggerStepThroughAttribute()>  _
        Public Function BeginGetUTC(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Sends the same request without blocking. The callback runs when the reply arrives,
            ' and asyncState travels with the returned IAsyncResult so the callback can identify
            ' the call.
            Return Me.BeginInvoke("GetUTC", New Object(-1) {}, callback, asyncState)
        End Function
        
        <System.Diagnostics.DebuggerStepThroughAttribute()>  _
        Public Function EndGetUTC(ByVal asyncResult As System.IAsyncResult) As String
            ' Blocks until the call started by BeginGetUTC completes and rethrows any fault it
            ' raised. Pass only the IAsyncResult from the matching Begin method, because that
            ' operation's metadata shaped the reply array.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Same binding as GetUTC, but the reply is read as a Double.
        ''' </summary>
        <System.Diagnostics.DebuggerStepThroughAttribute(),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.sample.example/GetUTCSerial", RequestNamespace:="http://services.sample.example", ResponseNamespace:="http://services.sample.example", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUTCSerial() As Double
            Dim results() As Object = Me.Invoke("GetUTCSerial", New Object(-1) {})
            ' Converting Nothing to Double yields 0, so an empty reply is indistinguishable from a
            ' real value of 0.
            Return CType(results(0),Double)
        End Function
        
        <System.Diagnostics.DebuggerStepThroughAttribute()>  _
        Public Function BeginGetUTCSerial(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The asynchronous start follows the same pattern as BeginGetUTC; only the operation
            ' name differs.
            Return Me.BeginInvoke("GetUTCSerial", New Object(-1) {}, callback, asyncState)
        End Function
        
        <System.Diagnostics.DebuggerStepThroughAttribute()>  _
        Public Function EndGetUTCSerial(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same conversion as GetUTCSerial: a missing value becomes 0, not an error.
            Return CType(results(0),Double)
        End Function
        
        <System.Diagnostics.DebuggerStepThroughAttribute(),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.sample.example/GetUTCInt", RequestNamespace:="http://services.sample.example", ResponseNamespace:="http://services.sample.example", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUTCInt() As Integer
            ' The operation name here, the method name and the action in the attribute must stay
            ' in step for Invoke to find the right metadata.
            Dim results() As Object = Me.Invoke("GetUTCInt", New Object(-1) {})
            ' Converting Nothing to Integer gives 0, so an empty reply reads as 0.
            Return CType(results(0),Integer)
        End Function
        
        <System.Diagnostics.DebuggerStepThroughAttribute()>  _
        Public Function BeginGetUTCInt(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Pair this call only with EndGetUTCInt.
            Return Me.BeginInvoke("GetUTCInt", New Object(-1) {}, callback, asyncState)
        End Function
        
        <System.Diagnostics.DebuggerStepThroughAttribute()>  _
        Public Function EndGetUTCInt(ByVal asyncResult As System.IAsyncResult) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same conversion rule as GetUTCInt, applied after the asynchronous call finishes.
            Return CType(results(0),Integer)
        End Function
        
        <System.Diagnostics.DebuggerStepThroughAttribute(),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.sample.example/GetUTCDts", RequestNamespace:="http://services.sample.example", ResponseNamespace:="http://services.sample.example", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUTCDts() As String
            ' Returns a second text form of UTC time, separate from GetUTC. The service defines
            ' the format; this proxy passes the string through unchanged.
            Dim results() As Object = Me.Invoke("GetUTCDts", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        <System.Diagnostics.DebuggerStepThroughAttribute()>  _
        Public Function BeginGetUTCDts(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Pair this call only with EndGetUTCDts.
            Return Me.BeginInvoke("GetUTCDts", New Object(-1) {}, callback, asyncState)
        End Function
        
        <System.Diagnostics.DebuggerStepThroughAttribute()>  _
        Public Function EndGetUTCDts(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' A reply without a value comes back as Nothing, not an empty string.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The local-time operations mirror the UTC ones one for one, differing only in operation
        ''' name. The server chooses which local time it reports.
        ''' </summary>
        <System.Diagnostics.DebuggerStepThroughAttribute(),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.sample.example/GetLocal", RequestNamespace:="http://services.sample.example", ResponseNamespace:="http://services.sample.example", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLocal() As String
            ' Blocks the calling thread for the full round trip, like every synchronous method
            ' here.
            Dim results() As Object = Me.Invoke("GetLocal", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        <System.Diagnostics.DebuggerStepThroughAttribute()>  _
        Public Function BeginGetLocal(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Pair this call only with EndGetLocal.
            Return Me.BeginInvoke("GetLocal", New Object(-1) {}, callback, asyncState)
        End Function
        
        <System.Diagnostics.DebuggerStepThroughAttribute()>  _
        Public Function EndGetLocal(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' As in EndGetUTC, a missing value yields Nothing.
            Return CType(results(0),String)
        End Function
        
        <System.Diagnostics.DebuggerStepThroughAttribute(),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.sample.example/GetLocalSerial", RequestNamespace:="http://services.sample.example", ResponseNamespace:="http://services.sample.example", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLocalSerial() As Double
            ' The reply is deserialized as a Double, then converted from its boxed form.
            Dim results() As Object = Me.Invoke("GetLocalSerial", New Object(-1) {})
            ' Converting Nothing to Double yields 0.
            Return CType(results(0),Double)
        End Function
        
        <System.Diagnostics.DebuggerStepThroughAttribute()>  _
        Public Function BeginGetLocalSerial(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Pair this call only with EndGetLocalSerial.
            Return Me.BeginInvoke("GetLocalSerial", New Object(-1) {}, callback, asyncState)
        End Function
        
        <System.Diagnostics.DebuggerStepThroughAttribute()>  _
        Public Function EndGetLocalSerial(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Nothing becomes 0 here as in GetLocalSerial.
            Return CType(results(0),Double)
        End Function
        
        <System.Diagnostics.DebuggerStepThroughAttribute(),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.sample.example/GetLocalInt", RequestNamespace:="http://services.sample.example", ResponseNamespace:="http://services.sample.example", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLocalInt() As Integer
            ' Same empty-argument call shape as the other operations.
            Dim results() As Object = Me.Invoke("GetLocalInt", New Object(-1) {})
            ' Converting Nothing to Integer yields 0.
            Return CType(results(0),Integer)
        End Function
        
        <System.Diagnostics.DebuggerStepThroughAttribute()>  _
        Public Function BeginGetLocalInt(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Pair this call only with EndGetLocalInt.
            Return Me.BeginInvoke("GetLocalInt", New Object(-1) {}, callback, asyncState)
        End Function
        
        <System.Diagnostics.DebuggerStepThroughAttribute()>  _
        Public Function EndGetLocalInt(ByVal asyncResult As System.IAsyncResult) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Nothing becomes 0, matching GetLocalInt.
            Return CType(results(0),Integer)
        End Function
        
        <System.Diagnostics.DebuggerStepThroughAttribute(),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.sample.example/GetLocalDts", RequestNamespace:="http://services.sample.example", ResponseNamespace:="http://services.sample.example", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLocalDts() As String
            ' The local counterpart of GetUTCDts, with the same pass-through of the service's
            ' string.
            Dim results() As Object = Me.Invoke("GetLocalDts", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        <System.Diagnostics.DebuggerStepThroughAttribute()>  _
        Public Function BeginGetLocalDts(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Pair this call only with EndGetLocalDts.
            Return Me.BeginInvoke("GetLocalDts", New Object(-1) {}, callback, asyncState)
        End Function
        
        <System.Diagnostics.DebuggerStepThroughAttribute()>  _
        Public Function EndGetLocalDts(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' A missing value yields Nothing, as in the other String results.
            Return CType(results(0),String)
        End Function
    End Class
    
End Namespace
