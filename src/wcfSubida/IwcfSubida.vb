' Declares the client contract for a WCF service with two operations, Descarga_QR_certificacion
' and Recibe_documento_QR_certificado, each wrapped in its own request and response message types.
' Each operation appears twice, a blocking form and a Task-returning form. The ConfigurationName
' ties the contract to the endpoint entry of that name in the application's configuration.
Option Strict On
Option Explicit On

Imports System.Threading.Tasks

Namespace wcfSubida
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    <System.ServiceModel.ServiceContractAttribute(ConfigurationName:="wcfSubida.IwcfSubida")>  _
    Public Interface IwcfSubida
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IwcfSubida/Descarga_QR_certificacion", ReplyAction:="http://tempuri.org/IwcfSubida/Descarga_QR_certificacionResponse")>  _
        Function Descarga_QR_certificacion(ByVal request As Descarga_QR_certificacionRequest) As Descarga_QR_certificacionResponse
        
        ''' <summary>
        ''' Shares the Action and ReplyAction of the blocking form, so WCF maps both to one
        ''' operation on the wire and the service needs no separate asynchronous operation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IwcfSubida/Descarga_QR_certificacion", ReplyAction:="http://tempuri.org/IwcfSubida/Descarga_QR_certificacionResponse")>  _
        Function Descarga_QR_certificacionAsync(ByVal request As Descarga_QR_certificacionRequest) As System.Threading.Tasks.Task(Of Descarga_QR_certificacionResponse)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IwcfSubida/Recibe_documento_QR_certificado", ReplyAction:="http://tempuri.org/IwcfSubida/Recibe_documento_QR_certificadoResponse")>  _
        Function Recibe_documento_QR_certificado(ByVal request As Recibe_documento_QR_certificadoRequest) As Recibe_documento_QR_certificadoResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IwcfSubida/Recibe_documento_QR_certificado", ReplyAction:="http://tempuri.org/IwcfSubida/Recibe_documento_QR_certificadoResponse")>  _
        Function Recibe_documento_QR_certificadoAsync(ByVal request As Recibe_documento_QR_certificadoRequest) As System.Threading.Tasks.Task(Of Recibe_documento_QR_certificadoResponse)
        
    End Interface
    
End Namespace
