Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ProxyResguardoAltas
    
    ''' <summary>
    ''' WSE 2.0 client for the custody records service. Any WSE policy or security set on an
    ''' instance applies to every SOAP message it sends.
    ''' </summary>
    <System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ResguardoAltasSoap", [Namespace]:="http://tempuri.org/VehiculosServices/ResguardoAltas")>  _
    Public Class ResguardoAltasWse
        Inherits Microsoft.Web.Services2.WebServicesClientProtocol
        
        ''' <summary>
        ''' Each new instance targets the service's fixed endpoint unless Url is changed before a
        ''' call.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = "http://servicios.example/vehiculosservices/Resguardoaltas.asmx"
        End Sub
        
        ''' <summary>
        ''' The SOAP action and namespaces have to match what the service declares; messages are
        ''' document/literal with the parameters wrapped in an element named after the method.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/VehiculosServices/ResguardoAltas/EnvioResguardo", RequestNamespace:="http://tempuri.org/VehiculosServices/ResguardoAltas", ResponseNamespace:="http://tempuri.org/VehiculosServices/ResguardoAltas", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EnvioResguardo(ByVal DstEnvio As System.Data.DataSet) As System.Data.DataSet
            ' Invoke serializes DstEnvio as the only parameter and sends it; the first result
            ' element is the returned DataSet, which is cast and passed back to the caller.
            Dim results() As Object = Me.Invoke("EnvioResguardo", New Object() {DstEnvio})
            Return CType(results(0),System.Data.DataSet)
        End Function
    End Class
    
End Namespace
