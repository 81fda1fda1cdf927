' Two client proxies for the same SOAP binding, each exposing three remote operations with
' identical signatures, action values and default address. One is built on the WSE client base
' (Microsoft.Web.Services2) and one on plain SoapHttpClientProtocol. They share no state: a caller
' picks the WSE class when it needs RequestSoapContext and the WSE filter pipeline, and the plain
' one otherwise. Within either class every operation follows one route. The blocking method or its
' Begin/End pair passes the operation name and an argument array to the base class. The base class
' serializes the call from the attributes on the blocking method and returns the reply values as
' an object array.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ProxyCedulaBajas
    
    ''' <summary>
    ''' Binding name and namespace are repeated on CedulaBajas below. A contract change must be made
    ''' in both classes, or the two proxies will send different messages.
    ''' </summary>
    <System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="CedulaBajasSoap", [Namespace]:="http://tempuri.org/VehiculosServices/CedulaBajas"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class CedulaBajasWse
        Inherits Microsoft.Web.Services2.WebServicesClientProtocol
        
        Public Sub New()
            MyBase.New
            ' Both classes in this file default to this endpoint. Reassigning Url on one instance
            ' leaves other instances and any new ones unchanged.
            Me.Url = "http://services.example/vehiculosservices/cedulaBajas.asmx"
        End Sub
        
        ''' <summary>
        ''' The SoapAction and namespaces here carry this service's own segment, unlike those in
        ''' CedulaAltasWse. These attributes cannot be copied between proxies without editing them.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/VehiculosServices/CedulaBajas/EnvioCedulaBaja", RequestNamespace:="http://tempuri.org/VehiculosServices/CedulaBajas", ResponseNamespace:="http://tempuri.org/VehiculosServices/CedulaBajas", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EnvioCedulaBaja(ByVal DstEnvio As System.Data.DataSet) As System.Data.DataSet
            ' Arguments are matched to the method's parameters by position, so the array order
            ' must follow the signature.
            Dim results() As Object = Me.Invoke("EnvioCedulaBaja", New Object() {DstEnvio})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginEnvioCedulaBaja(ByVal DstEnvio As System.Data.DataSet, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' This method carries no attribute of its own. The base class takes the action and
            ' namespaces from EnvioCedulaBaja through the name string, so both names must stay
            ' identical.
            Return Me.BeginInvoke("EnvioCedulaBaja", New Object() {DstEnvio}, callback, asyncState)
        End Function
        
        Public Function EndEnvioCedulaBaja(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same unpacking as the blocking form: element 0 is cast to DataSet, and faults
            ' surface from EndInvoke.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/VehiculosServices/CedulaBajas/EstadoCedula", RequestNamespace:="http://tempuri.org/VehiculosServices/CedulaBajas", ResponseNamespace:="http://tempuri.org/VehiculosServices/CedulaBajas", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EstadoCedula(ByVal CveCedula As String) As System.Data.DataSet
            ' CveCedula travels as a single text element. The reply DataSet holds whatever tables
            ' the service fills.
            Dim results() As Object = Me.Invoke("EstadoCedula", New Object() {CveCedula})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginEstadoCedula(ByVal CveCedula As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("EstadoCedula", New Object() {CveCedula}, callback, asyncState)
        End Function
        
        Public Function EndEstadoCedula(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The IAsyncResult must come from BeginEstadoCedula; the array read here is that
            ' call's reply.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/VehiculosServices/CedulaBajas/EliminarCedula", RequestNamespace:="http://tempuri.org/VehiculosServices/CedulaBajas", ResponseNamespace:="http://tempuri.org/VehiculosServices/CedulaBajas", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EliminarCedula(ByVal Id_Cedula As String) As Object
            Dim results() As Object = Me.Invoke("EliminarCedula", New Object() {Id_Cedula})
            ' The reply is passed back as Object without any cast, so callers decide how to
            ' interpret it.
            Return results(0)
        End Function
        
        Public Function BeginEliminarCedula(ByVal Id_Cedula As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("EliminarCedula", New Object() {Id_Cedula}, callback, asyncState)
        End Function
        
        Public Function EndEliminarCedula(ByVal asyncResult As System.IAsyncResult) As Object
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return results(0)
        End Function
    End Class
    
    ''' <summary>
    ''' Plain SoapHttpClientProtocol variant, with no RequestSoapContext and no WSE filters. It
    ''' otherwise has the same attributes, endpoint and operations as CedulaBajasWse, so either
    ''' class can replace the other for callers that use only these methods.
    ''' </summary>
    <System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="CedulaBajasSoap", [Namespace]:="http://tempuri.org/VehiculosServices/CedulaBajas"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class CedulaBajas
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        Public Sub New()
            MyBase.New
            ' Same default endpoint as CedulaBajasWse; keep the two in step when the server moves.
            Me.Url = "http://services.example/vehiculosservices/cedulaBajas.asmx"
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/VehiculosServices/CedulaBajas/EnvioCedulaBaja", RequestNamespace:="http://tempuri.org/VehiculosServices/CedulaBajas", ResponseNamespace:="http://tempuri.org/VehiculosServices/CedulaBajas", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EnvioCedulaBaja(ByVal DstEnvio As System.Data.DataSet) As System.Data.DataSet
            ' Blocks the calling thread for the full round trip. Use the Begin/End pair to keep a
            ' UI or request thread free.
            Dim results() As Object = Me.Invoke("EnvioCedulaBaja", New Object() {DstEnvio})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginEnvioCedulaBaja(ByVal DstEnvio As System.Data.DataSet, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The name string and argument array match the blocking method. A typo in either shows
            ' up only at run time.
            Return Me.BeginInvoke("EnvioCedulaBaja", New Object() {DstEnvio}, callback, asyncState)
        End Function
        
        Public Function EndEnvioCedulaBaja(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/VehiculosServices/CedulaBajas/EstadoCedula", RequestNamespace:="http://tempuri.org/VehiculosServices/CedulaBajas", ResponseNamespace:="http://tempuri.org/VehiculosServices/CedulaBajas", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EstadoCedula(ByVal CveCedula As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("EstadoCedula", New Object() {CveCedula})
            ' CType fails with InvalidCastException if the reply deserializes to anything other
            ' than a DataSet or Nothing.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginEstadoCedula(ByVal CveCedula As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("EstadoCedula", New Object() {CveCedula}, callback, asyncState)
        End Function
        
        Public Function EndEstadoCedula(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/VehiculosServices/CedulaBajas/EliminarCedula", RequestNamespace:="http://tempuri.org/VehiculosServices/CedulaBajas", ResponseNamespace:="http://tempuri.org/VehiculosServices/CedulaBajas", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EliminarCedula(ByVal Id_Cedula As String) As Object
            Dim results() As Object = Me.Invoke("EliminarCedula", New Object() {Id_Cedula})
            Return results(0)
        End Function
        
        Public Function BeginEliminarCedula(ByVal Id_Cedula As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Call EndEliminarCedula with the returned IAsyncResult to collect the reply and any
            ' fault.
            Return Me.BeginInvoke("EliminarCedula", New Object() {Id_Cedula}, callback, asyncState)
        End Function
        
        Public Function EndEliminarCedula(ByVal asyncResult As System.IAsyncResult) As Object
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return results(0)
        End Function
    End Class
    
End Namespace
