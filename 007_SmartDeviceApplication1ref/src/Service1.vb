' Acts as a SOAP-over-HTTP client proxy: each public operation forwards its arguments to a remote
' web service operation of the same name, using document/literal wrapped messages, and converts
' the reply to the declared type. Each operation comes as a trio: a blocking call through Invoke,
' a Begin method that starts the call through BeginInvoke and returns an IAsyncResult, and an End
' method that takes that IAsyncResult and collects the reply through EndInvoke. Every call goes to
' the Url inherited from SoapHttpClientProtocol, which the constructor sets first. Replies arrive
' as an object array whose first element holds the return value.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


''' <summary>
''' WebServiceBinding names the binding that the operations below belong to, DebuggerStepThrough
''' makes the debugger step over these members, and DesignerCategory "code" keeps the designer from
''' opening the class as a component.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Web.Services.WebServiceBindingAttribute(Name:="Service1Soap", [Namespace]:="http://192.168.1.34/WebService1/Service1"),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Service1
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    Public Sub New()
        MyBase.New
        ' The appSettings key "SmartDeviceApplication1.ref.Service1" gives the endpoint when it is
        ' set; otherwise the fixed default is kept. Callers can still set Url before any call.
        Dim urlSetting As String = System.Configuration.ConfigurationManager.AppSettings("SmartDeviceApplication1.ref.Service1")
        ' Precedence makes this Not (urlSetting Is Nothing), so the branch runs only when the key
        ' exists in configuration.
        If (Not (urlSetting) Is Nothing) Then
            ' Concatenating with "" yields the same text, so the configured value is used verbatim
            ' as the full endpoint with nothing appended.
            Me.Url = String.Concat(urlSetting, "")
        Else
            ' The fallback endpoint is fixed in code, so without the setting every call goes to
            ' this one host.
            Me.Url = "http://192.168.1.34/WebService1/service1.asmx"
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://192.168.1.34/WebService1/Service1/recupcapteurtoday", RequestNamespace:="http://192.168.1.34/WebService1/Service1", ResponseNamespace:="http://192.168.1.34/WebService1/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function recupcapteurtoday(ByVal idcapteur As Integer) As System.Data.DataSet
        ' Invoke looks up this method by the given name to read its SoapDocumentMethod attribute
        ' for the action and namespaces, so the string must match the method name exactly. The
        ' argument array is matched to the parameters by position, and element 0 of the result is
        ' the return value. A non-DataSet reply makes CType throw, while Nothing passes through.
        Dim results() As Object = Me.Invoke("recupcapteurtoday", New Object() {idcapteur})
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    '''<remarks/>
    Public Function Beginrecupcapteurtoday(ByVal idcapteur As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin methods carry no SOAP attribute of their own; BeginInvoke reuses the metadata of
        ' the synchronous method named here. It returns at once, calls callback when the reply
        ' arrives, and exposes asyncState as IAsyncResult.AsyncState.
        Return Me.BeginInvoke("recupcapteurtoday", New Object() {idcapteur}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function Endrecupcapteurtoday(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
        ' EndInvoke waits until the call completes and rethrows any SOAP fault or transport error
        ' there, so pass it the IAsyncResult from Beginrecupcapteurtoday, once.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://192.168.1.34/WebService1/Service1/recupcapteursemaine", RequestNamespace:="http://192.168.1.34/WebService1/Service1", ResponseNamespace:="http://192.168.1.34/WebService1/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function recupcapteursemaine(ByVal idcapteur As Integer) As System.Data.DataSet
        ' Same pattern as recupcapteurtoday; only the operation name changes, and it must match
        ' this method's name.
        Dim results() As Object = Me.Invoke("recupcapteursemaine", New Object() {idcapteur})
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    '''<remarks/>
    Public Function Beginrecupcapteursemaine(ByVal idcapteur As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("recupcapteursemaine", New Object() {idcapteur}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function Endrecupcapteursemaine(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://192.168.1.34/WebService1/Service1/recupcapteurmois", RequestNamespace:="http://192.168.1.34/WebService1/Service1", ResponseNamespace:="http://192.168.1.34/WebService1/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function recupcapteurmois(ByVal idcapteur As Integer) As System.Data.DataSet
        ' Same pattern again, with the operation name matching this method.
        Dim results() As Object = Me.Invoke("recupcapteurmois", New Object() {idcapteur})
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    '''<remarks/>
    Public Function Beginrecupcapteurmois(ByVal idcapteur As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("recupcapteurmois", New Object() {idcapteur}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function Endrecupcapteurmois(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://192.168.1.34/WebService1/Service1/renvoiscapteur", RequestNamespace:="http://192.168.1.34/WebService1/Service1", ResponseNamespace:="http://192.168.1.34/WebService1/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function renvoiscapteur(ByVal idcapteur As Object) As String
        ' Unlike the other operations, idcapteur is typed Object here, so the serializer writes it
        ' according to its runtime type.
        Dim results() As Object = Me.Invoke("renvoiscapteur", New Object() {idcapteur})
        ' A reply that is not a string makes the cast throw, while Nothing stays Nothing.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Function Beginrenvoiscapteur(ByVal idcapteur As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("renvoiscapteur", New Object() {idcapteur}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function Endrenvoiscapteur(ByVal asyncResult As System.IAsyncResult) As String
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://192.168.1.34/WebService1/Service1/renvoistachesafaire", RequestNamespace:="http://192.168.1.34/WebService1/Service1", ResponseNamespace:="http://192.168.1.34/WebService1/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function renvoistachesafaire() As System.Data.DataSet
        ' New Object(-1) {} declares upper bound -1, giving a zero-length array, because this
        ' operation sends no parameters.
        Dim results() As Object = Me.Invoke("renvoistachesafaire", New Object(-1) {})
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    '''<remarks/>
    Public Function Beginrenvoistachesafaire(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("renvoistachesafaire", New Object(-1) {}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function Endrenvoistachesafaire(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://192.168.1.34/WebService1/Service1/ajouttache", RequestNamespace:="http://192.168.1.34/WebService1/Service1", ResponseNamespace:="http://192.168.1.34/WebService1/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function ajouttache(ByVal idrelais As Integer, ByVal desc As String, ByVal ladate As String) As Object
        ' The argument order idrelais, desc, ladate must match the parameter order. The date
        ' travels as whatever text the caller passes, with no formatting applied here.
        Dim results() As Object = Me.Invoke("ajouttache", New Object() {idrelais, desc, ladate})
        ' The first result is returned uncast as Object, so callers get whatever the serializer
        ' built for the response element.
        Return results(0)
    End Function
    
    '''<remarks/>
    Public Function Beginajouttache(ByVal idrelais As Integer, ByVal desc As String, ByVal ladate As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The same three arguments go into the array in the same order as the synchronous call.
        Return Me.BeginInvoke("ajouttache", New Object() {idrelais, desc, ladate}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function Endajouttache(ByVal asyncResult As System.IAsyncResult) As Object
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Like the synchronous call, the reply comes back uncast, and any fault is raised here
        ' rather than in Beginajouttache.
        Return results(0)
    End Function
End Class
