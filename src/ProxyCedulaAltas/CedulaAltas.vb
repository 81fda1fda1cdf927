' A SOAP client for a remote web service with four operations: EnvioCedulaAlta sends a DataSet and
' gets a DataSet back, EstadoCedula looks up a key, EliminarCedula takes an id, and
' ActualizarVehiculos sends a DataSet. Each operation has a blocking method that calls Invoke,
' plus a Begin/End pair built on BeginInvoke and EndInvoke. The IAsyncResult returned by a Begin
' method must be passed to the End method of the same operation. All calls share the Url set in
' the constructor, which can be changed before any call.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ProxyCedulaAltas
    
    ''' <summary>
    ''' The binding name and namespace here must match the service description, and
    ''' DebuggerStepThrough makes the debugger step over these members.
    ''' </summary>
    <System.Web.Services.WebServiceBindingAttribute(Name:="CedulaAltasSoap", [Namespace]:="http://tempuri.org/VehiculosServices/Service1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class CedulaAltas
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        Public Sub New()
            MyBase.New
            ' This default points at the local machine, and every call reads Url when it runs, so
            ' assign another address after construction to reach a different server.
            Me.Url = "http://localhost/vehiculosservices/cedulaaltas.asmx"
        End Sub
        
        ''' <summary>
        ''' With a Literal, Wrapped binding, the request body is one element named after the
        ''' operation that holds the parameters in order, and the action string must match what the
        ''' server expects.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/VehiculosServices/Service1/EnvioCedulaAlta", RequestNamespace:="http://tempuri.org/VehiculosServices/Service1", ResponseNamespace:="http://tempuri.org/VehiculosServices/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EnvioCedulaAlta(ByVal DstEnvio As System.Data.DataSet) As System.Data.DataSet
            ' Invoke sends the parameter array in the order given, and element 0 of the result is
            ' the operation's return value.
            Dim results() As Object = Me.Invoke("EnvioCedulaAlta", New Object() {DstEnvio})
            ' CType leaves Nothing as Nothing but throws if the response holds something other
            ' than a DataSet.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginEnvioCedulaAlta(ByVal DstEnvio As System.Data.DataSet, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The callback runs when the request completes, and asyncState comes back through the
            ' IAsyncResult.
            Return Me.BeginInvoke("EnvioCedulaAlta", New Object() {DstEnvio}, callback, asyncState)
        End Function
        
        Public Function EndEnvioCedulaAlta(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            ' EndInvoke blocks until the reply arrives and raises any SOAP fault or transport
            ' error here instead of in Begin.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/VehiculosServices/Service1/EstadoCedula", RequestNamespace:="http://tempuri.org/VehiculosServices/Service1", ResponseNamespace:="http://tempuri.org/VehiculosServices/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EstadoCedula(ByVal CveCedula As String) As System.Data.DataSet
            ' The key is sent as the only element of the wrapped request.
            Dim results() As Object = Me.Invoke("EstadoCedula", New Object() {CveCedula})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginEstadoCedula(ByVal CveCedula As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("EstadoCedula", New Object() {CveCedula}, callback, asyncState)
        End Function
        
        Public Function EndEstadoCedula(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            ' Pass only the IAsyncResult from BeginEstadoCedula, because EndInvoke pairs it with
            ' that request.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/VehiculosServices/Service1/EliminarCedula", RequestNamespace:="http://tempuri.org/VehiculosServices/Service1", ResponseNamespace:="http://tempuri.org/VehiculosServices/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EliminarCedula(ByVal Id_Cedula As String) As Object
            Dim results() As Object = Me.Invoke("EliminarCedula", New Object() {Id_Cedula})
            ' No cast is applied, so callers must check the runtime type of the returned Object
            ' themselves.
            Return results(0)
        End Function
        
        Public Function BeginEliminarCedula(ByVal Id_Cedula As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("EliminarCedula", New Object() {Id_Cedula}, callback, asyncState)
        End Function
        
        Public Function EndEliminarCedula(ByVal asyncResult As System.IAsyncResult) As Object
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Like the blocking call, this returns element 0 uncast.
            Return results(0)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/VehiculosServices/Service1/ActualizarVehiculos", RequestNamespace:="http://tempuri.org/VehiculosServices/Service1", ResponseNamespace:="http://tempuri.org/VehiculosServices/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ActualizarVehiculos(ByVal Dst As System.Data.DataSet) As Object
            Dim results() As Object = Me.Invoke("ActualizarVehiculos", New Object() {Dst})
            ' The reply is returned untyped, so check its type before using it.
            Return results(0)
        End Function
        
        Public Function BeginActualizarVehiculos(ByVal Dst As System.Data.DataSet, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ActualizarVehiculos", New Object() {Dst}, callback, asyncState)
        End Function
        
        Public Function EndActualizarVehiculos(ByVal asyncResult As System.IAsyncResult) As Object
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Any failure from ActualizarVehiculos surfaces here when EndInvoke completes.
            Return results(0)
        End Function
    End Class
    
End Namespace
