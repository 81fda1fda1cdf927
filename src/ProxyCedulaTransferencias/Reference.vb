' Two client proxies for one SOAP binding with five remote operations. One operation sends a
' DataSet and gets a DataSet back, two send a single string and get a DataSet, and two send a
' string and get an untyped value. CedulaTransferenciasWse derives from the WSE client base
' (Microsoft.Web.Services2), adding RequestSoapContext and its filter pipeline, while
' CedulaTransferencias uses plain SoapHttpClientProtocol. The two share attributes and default
' endpoint but no state. Each operation routes through the base class by name: the blocking method
' or its Begin/End pair passes the name and arguments, and the base class serializes them from the
' attributes on the blocking method.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ProxyCedulaTransferencias
    
    ''' <summary>
    ''' Binding name and namespace are repeated on CedulaTransferencias below. Change both together
    ''' so the two proxies keep producing the same messages.
    ''' </summary>
    <System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="CedulaTransferenciasSoap", [Namespace]:="http://tempuri.org/VehiculosServices/CedulaTransferencias")>  _
    Public Class CedulaTransferenciasWse
        Inherits Microsoft.Web.Services2.WebServicesClientProtocol
        
        Public Sub New()
            MyBase.New
            ' Default endpoint for each instance. Reassign Url before the first call to target
            ' another server; the change applies to this instance only.
            Me.Url = "http://services.example/vehiculosservices/cedulatransferencias.asmx"
        End Sub
        
        ''' <summary>
        ''' The line continuation joins two literals, so the action is the first part followed by
        ''' "ia" and ends in EnvioCedulaTransferencia. If the operation is renamed, both pieces and
        ''' the name string below must change together.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/VehiculosServices/CedulaTransferencias/EnvioCedulaTransferenc"& _ 
            "ia", RequestNamespace:="http://tempuri.org/VehiculosServices/CedulaTransferencias", ResponseNamespace:="http://tempuri.org/VehiculosServices/CedulaTransferencias", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EnvioCedulaTransferencia(ByVal DstEnvio As System.Data.DataSet) As System.Data.DataSet
            ' Invoke blocks for the round trip, serializes the DataSet together with its schema,
            ' and raises SoapException when the server replies with a fault.
            Dim results() As Object = Me.Invoke("EnvioCedulaTransferencia", New Object() {DstEnvio})
            ' Element 0 is the declared return value. CType passes Nothing through and rejects any
            ' other type with InvalidCastException.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginEnvioCedulaTransferencia(ByVal DstEnvio As System.Data.DataSet, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' This method carries no attribute of its own. The base class finds the action and
            ' namespaces on EnvioCedulaTransferencia through this name string.
            Return Me.BeginInvoke("EnvioCedulaTransferencia", New Object() {DstEnvio}, callback, asyncState)
        End Function
        
        Public Function EndEnvioCedulaTransferencia(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' EndInvoke waits for completion if needed and rethrows the fault or transport error
            ' of the call started by the matching Begin method.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Same operation name as in the Altas and Bajas proxies, but the action and namespaces
        ''' here belong to this binding. The three are therefore not interchangeable at the message
        ''' level.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/VehiculosServices/CedulaTransferencias/EstadoCedula", RequestNamespace:="http://tempuri.org/VehiculosServices/CedulaTransferencias", ResponseNamespace:="http://tempuri.org/VehiculosServices/CedulaTransferencias", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EstadoCedula(ByVal CveCedula As String) As System.Data.DataSet
            ' Under wrapped style CveCedula becomes a child element of that name, so renaming the
            ' parameter changes the request.
            Dim results() As Object = Me.Invoke("EstadoCedula", New Object() {CveCedula})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginEstadoCedula(ByVal CveCedula As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' callback fires on completion, and asyncState returns through IAsyncResult.AsyncState
            ' to tell concurrent calls apart.
            Return Me.BeginInvoke("EstadoCedula", New Object() {CveCedula}, callback, asyncState)
        End Function
        
        Public Function EndEstadoCedula(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/VehiculosServices/CedulaTransferencias/EliminarCedula", RequestNamespace:="http://tempuri.org/VehiculosServices/CedulaTransferencias", ResponseNamespace:="http://tempuri.org/VehiculosServices/CedulaTransferencias", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EliminarCedula(ByVal Id_Cedula As String) As Object
            ' Id_Cedula is sent as it is, with no check before the call, so any validation happens
            ' on the server.
            Dim results() As Object = Me.Invoke("EliminarCedula", New Object() {Id_Cedula})
            ' The untyped return is passed back without conversion, so the caller must test its
            ' type.
            Return results(0)
        End Function
        
        Public Function BeginEliminarCedula(ByVal Id_Cedula As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("EliminarCedula", New Object() {Id_Cedula}, callback, asyncState)
        End Function
        
        Public Function EndEliminarCedula(ByVal asyncResult As System.IAsyncResult) As Object
            ' Must receive the IAsyncResult from BeginEliminarCedula; the value read here is that
            ' call's reply.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return results(0)
        End Function
        
        ''' <summary>
        ''' The continuation joins the action's two literals into one that ends in
        ''' RecuperarVehiculosTransferidos, the same text used as the name string below.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/VehiculosServices/CedulaTransferencias/RecuperarVehiculosTran"& _ 
            "sferidos", RequestNamespace:="http://tempuri.org/VehiculosServices/CedulaTransferencias", ResponseNamespace:="http://tempuri.org/VehiculosServices/CedulaTransferencias", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RecuperarVehiculosTransferidos(ByVal Depend As String) As System.Data.DataSet
            ' Depend is the only argument. The reply DataSet contains whatever tables and rows the
            ' service returns for it, possibly none.
            Dim results() As Object = Me.Invoke("RecuperarVehiculosTransferidos", New Object() {Depend})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginRecuperarVehiculosTransferidos(ByVal Depend As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Uses the same name string as the blocking method so the base class finds that
            ' method's attribute.
            Return Me.BeginInvoke("RecuperarVehiculosTransferidos", New Object() {Depend}, callback, asyncState)
        End Function
        
        Public Function EndRecuperarVehiculosTransferidos(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Cast as in the blocking form. Faults from the remote call surface here rather than
            ' from the Begin method.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' After the continuation the action ends in ActualizarDepReceptora, matching the name
        ''' string passed to Invoke below.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/VehiculosServices/CedulaTransferencias/ActualizarDepReceptora"& _ 
            "", RequestNamespace:="http://tempuri.org/VehiculosServices/CedulaTransferencias", ResponseNamespace:="http://tempuri.org/VehiculosServices/CedulaTransferencias", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ActualizarDepReceptora(ByVal Depend As String) As Object
            ' Takes the same Depend argument as RecuperarVehiculosTransferidos but returns an
            ' untyped value, passed through unchanged.
            Dim results() As Object = Me.Invoke("ActualizarDepReceptora", New Object() {Depend})
            Return results(0)
        End Function
        
        Public Function BeginActualizarDepReceptora(ByVal Depend As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ActualizarDepReceptora", New Object() {Depend}, callback, asyncState)
        End Function
        
        Public Function EndActualizarDepReceptora(ByVal asyncResult As System.IAsyncResult) As Object
            ' EndInvoke rethrows faults from the remote call, and element 0 is returned with no
            ' cast.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return results(0)
        End Function
    End Class
    
    ''' <summary>
    ''' Plain SoapHttpClientProtocol counterpart of CedulaTransferenciasWse. It has the same
    ''' attributes, endpoint and five operations, but no RequestSoapContext and no WSE filters on
    ''' the messages.
    ''' </summary>
    <System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="CedulaTransferenciasSoap", [Namespace]:="http://tempuri.org/VehiculosServices/CedulaTransferencias")>  _
    Public Class CedulaTransferencias
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        Public Sub New()
            MyBase.New
            ' Matches the WSE class's default; update both when the service moves.
            Me.Url = "http://services.example/vehiculosservices/cedulatransferencias.asmx"
        End Sub
        
        ''' <summary>
        ''' Same split action as in the WSE class. Both copies must stay identical to reach the same
        ''' server operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/VehiculosServices/CedulaTransferencias/EnvioCedulaTransferenc"& _ 
            "ia", RequestNamespace:="http://tempuri.org/VehiculosServices/CedulaTransferencias", ResponseNamespace:="http://tempuri.org/VehiculosServices/CedulaTransferencias", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EnvioCedulaTransferencia(ByVal DstEnvio As System.Data.DataSet) As System.Data.DataSet
            ' Blocks the calling thread for the full round trip; the Begin/End pair below avoids
            ' that.
            Dim results() As Object = Me.Invoke("EnvioCedulaTransferencia", New Object() {DstEnvio})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginEnvioCedulaTransferencia(ByVal DstEnvio As System.Data.DataSet, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Returns at once with an IAsyncResult. The reply is collected only by passing that
            ' result to EndEnvioCedulaTransferencia.
            Return Me.BeginInvoke("EnvioCedulaTransferencia", New Object() {DstEnvio}, callback, asyncState)
        End Function
        
        Public Function EndEnvioCedulaTransferencia(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/VehiculosServices/CedulaTransferencias/EstadoCedula", RequestNamespace:="http://tempuri.org/VehiculosServices/CedulaTransferencias", ResponseNamespace:="http://tempuri.org/VehiculosServices/CedulaTransferencias", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EstadoCedula(ByVal CveCedula As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("EstadoCedula", New Object() {CveCedula})
            ' CType passes Nothing through, and any other reply that is not a DataSet throws
            ' InvalidCastException.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginEstadoCedula(ByVal CveCedula As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("EstadoCedula", New Object() {CveCedula}, callback, asyncState)
        End Function
        
        Public Function EndEstadoCedula(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/VehiculosServices/CedulaTransferencias/EliminarCedula", RequestNamespace:="http://tempuri.org/VehiculosServices/CedulaTransferencias", ResponseNamespace:="http://tempuri.org/VehiculosServices/CedulaTransferencias", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EliminarCedula(ByVal Id_Cedula As String) As Object
            Dim results() As Object = Me.Invoke("EliminarCedula", New Object() {Id_Cedula})
            ' Returned as Object, so callers decide how to read it.
            Return results(0)
        End Function
        
        Public Function BeginEliminarCedula(ByVal Id_Cedula As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("EliminarCedula", New Object() {Id_Cedula}, callback, asyncState)
        End Function
        
        Public Function EndEliminarCedula(ByVal asyncResult As System.IAsyncResult) As Object
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return results(0)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/VehiculosServices/CedulaTransferencias/RecuperarVehiculosTran"& _ 
            "sferidos", RequestNamespace:="http://tempuri.org/VehiculosServices/CedulaTransferencias", ResponseNamespace:="http://tempuri.org/VehiculosServices/CedulaTransferencias", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RecuperarVehiculosTransferidos(ByVal Depend As String) As System.Data.DataSet
            ' Same request as the WSE class's method; only the message pipeline differs.
            Dim results() As Object = Me.Invoke("RecuperarVehiculosTransferidos", New Object() {Depend})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginRecuperarVehiculosTransferidos(ByVal Depend As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The name string must match RecuperarVehiculosTransferidos exactly, and a mismatch
            ' fails only at run time.
            Return Me.BeginInvoke("RecuperarVehiculosTransferidos", New Object() {Depend}, callback, asyncState)
        End Function
        
        Public Function EndRecuperarVehiculosTransferidos(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/VehiculosServices/CedulaTransferencias/ActualizarDepReceptora"& _ 
            "", RequestNamespace:="http://tempuri.org/VehiculosServices/CedulaTransferencias", ResponseNamespace:="http://tempuri.org/VehiculosServices/CedulaTransferencias", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ActualizarDepReceptora(ByVal Depend As String) As Object
            Dim results() As Object = Me.Invoke("ActualizarDepReceptora", New Object() {Depend})
            ' Passed back untyped, as in the WSE class.
            Return results(0)
        End Function
        
        Public Function BeginActualizarDepReceptora(ByVal Depend As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ActualizarDepReceptora", New Object() {Depend}, callback, asyncState)
        End Function
        
        Public Function EndActualizarDepReceptora(ByVal asyncResult As System.IAsyncResult) As Object
            ' Completes the call begun by BeginActualizarDepReceptora and rethrows its fault if
            ' there is one.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return results(0)
        End Function
    End Class
    
End Namespace
