' Client proxy for one SOAP binding with four remote operations, two sending a DataSet and two
' sending a string. It is built on the WSE client base (Microsoft.Web.Services2), so requests and
' replies pass through its filter pipeline and RequestSoapContext. Each operation has a blocking
' method and a Begin/End pair. All of them hand the operation name and an argument array to the
' base class, which reads the serialization settings from the attributed blocking method of that
' name. Construct the proxy, optionally reassign Url, then call a blocking method, or call Begin
' and later End with the IAsyncResult it returned.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ProxyCedulaAltas
    
    ''' <summary>
    ''' DebuggerStepThrough makes the debugger skip every member of this class, so set breakpoints
    ''' in the calling code. The binding name and namespace must match the service description.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="CedulaAltasSoap", [Namespace]:="http://tempuri.org/VehiculosServices/Service1")>  _
    Public Class CedulaAltasWse
        Inherits Microsoft.Web.Services2.WebServicesClientProtocol
        
        Public Sub New()
            MyBase.New
            ' Each instance starts at this fixed endpoint. Assign Url afterwards to reach another
            ' server; the change applies only to that instance.
            Me.Url = "http://localhost/vehiculosservices/cedulaaltas.asmx"
        End Sub
        
        ''' <summary>
        ''' Literal, wrapped style puts one element named after the operation in RequestNamespace in
        ''' the body, with one child per parameter named after that parameter. Renaming DstEnvio
        ''' therefore changes the message the server must read.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/VehiculosServices/Service1/EnvioCedulaAlta", RequestNamespace:="http://tempuri.org/VehiculosServices/Service1", ResponseNamespace:="http://tempuri.org/VehiculosServices/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EnvioCedulaAlta(ByVal DstEnvio As System.Data.DataSet) As System.Data.DataSet
            ' Blocks until the reply arrives and raises SoapException if the service answers with
            ' a fault. The string must equal this method's name.
            Dim results() As Object = Me.Invoke("EnvioCedulaAlta", New Object() {DstEnvio})
            ' Element 0 is the return value. CType passes Nothing through and throws
            ' InvalidCastException for any other result that is not a DataSet.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginEnvioCedulaAlta(ByVal DstEnvio As System.Data.DataSet, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Returns at once. callback runs on completion, and asyncState comes back as
            ' IAsyncResult.AsyncState so the caller can tell replies apart.
            Return Me.BeginInvoke("EnvioCedulaAlta", New Object() {DstEnvio}, callback, asyncState)
        End Function
        
        Public Function EndEnvioCedulaAlta(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            ' EndInvoke waits if the call is still running and rethrows any fault or transport
            ' error here, not in the Begin method.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/VehiculosServices/Service1/EstadoCedula", RequestNamespace:="http://tempuri.org/VehiculosServices/Service1", ResponseNamespace:="http://tempuri.org/VehiculosServices/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EstadoCedula(ByVal CveCedula As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("EstadoCedula", New Object() {CveCedula})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginEstadoCedula(ByVal CveCedula As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("EstadoCedula", New Object() {CveCedula}, callback, asyncState)
        End Function
        
        Public Function EndEstadoCedula(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/VehiculosServices/Service1/EliminarCedula", RequestNamespace:="http://tempuri.org/VehiculosServices/Service1", ResponseNamespace:="http://tempuri.org/VehiculosServices/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EliminarCedula(ByVal Id_Cedula As String) As Object
            Dim results() As Object = Me.Invoke("EliminarCedula", New Object() {Id_Cedula})
            ' The value is returned untyped, so the caller must test the object's type before
            ' using it.
            Return results(0)
        End Function
        
        Public Function BeginEliminarCedula(ByVal Id_Cedula As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("EliminarCedula", New Object() {Id_Cedula}, callback, asyncState)
        End Function
        
        Public Function EndEliminarCedula(ByVal asyncResult As System.IAsyncResult) As Object
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return results(0)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/VehiculosServices/Service1/ActualizarVehiculos", RequestNamespace:="http://tempuri.org/VehiculosServices/Service1", ResponseNamespace:="http://tempuri.org/VehiculosServices/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ActualizarVehiculos(ByVal Dst As System.Data.DataSet) As Object
            ' The child element here is named Dst, not DstEnvio, because wrapped style takes
            ' element names from parameter names.
            Dim results() As Object = Me.Invoke("ActualizarVehiculos", New Object() {Dst})
            Return results(0)
        End Function
        
        Public Function BeginActualizarVehiculos(ByVal Dst As System.Data.DataSet, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ActualizarVehiculos", New Object() {Dst}, callback, asyncState)
        End Function
        
        Public Function EndActualizarVehiculos(ByVal asyncResult As System.IAsyncResult) As Object
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return results(0)
        End Function
    End Class
    
End Namespace
