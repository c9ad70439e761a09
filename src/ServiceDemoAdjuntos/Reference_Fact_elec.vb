' Declares the WCF service contracts that client proxies use to call two remote services. The
' first service offers document operations: sending an invoice with attachments, checking status,
' emailing, downloading the PDF or XML, counting remaining folios, loading a certificate and
' validating XML. Every one of these operations takes the same pair of company token strings. The
' second service has a single file-upload operation that takes one request object.
Option Strict On
Option Explicit On


Namespace ServiceDemoAdjuntos
    
    ''' <summary>
    ''' ConfigurationName must match the contract attribute of an endpoint in the application
    ''' configuration, or the proxy cannot find its binding and address.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="ServiceDemoAdjuntos.IService")>  _
    Public Interface IService
        
        ''' <summary>
        ''' Each Action and ReplyAction pair sets the SOAP action headers used to route the request
        ''' and its reply, so it must match the server exactly. Attachments travel as one plain
        ''' string next to the invoice object.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/Enviar", ReplyAction:="http://tempuri.org/IService/EnviarResponse")>  _
        Function Enviar(ByVal tokenEmpresa As String, ByVal tokenPassword As String, ByVal factura As FacturaGeneral, ByVal adjuntos As String) As DocumentResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/EstadoDocumento", ReplyAction:="http://tempuri.org/IService/EstadoDocumentoResponse")>  _
        Function EstadoDocumento(ByVal tokenEmpresa As String, ByVal tokenPassword As String, ByVal documento As String) As DocumentStatusResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/EnvioCorreo", ReplyAction:="http://tempuri.org/IService/EnvioCorreoResponse")>  _
        Function EnvioCorreo(ByVal tokenEmpresa As String, ByVal tokenPassword As String, ByVal documento As String, ByVal correo As String) As SendEmailResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/DescargaPDF", ReplyAction:="http://tempuri.org/IService/DescargaPDFResponse")>  _
        Function DescargaPDF(ByVal tokenEmpresa As String, ByVal tokenPassword As String, ByVal documento As String) As DownloadPDFResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/DescargaXML", ReplyAction:="http://tempuri.org/IService/DescargaXMLResponse")>  _
        Function DescargaXML(ByVal tokenEmpresa As String, ByVal tokenPassword As String, ByVal documento As String) As DownloadXMLResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/FoliosRestantes", ReplyAction:="http://tempuri.org/IService/FoliosRestantesResponse")>  _
        Function FoliosRestantes(ByVal tokenEmpresa As String, ByVal tokenPassword As String) As FoliosRemainingResponse
        
        ''' <summary>
        ''' The certificate and its password travel as strings in the request body alongside the
        ''' company tokens.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/CargarCertificado", ReplyAction:="http://tempuri.org/IService/CargarCertificadoResponse")>  _
        Function CargarCertificado(ByVal tokenEmpresa As String, ByVal tokenPassword As String, ByVal certificado As String, ByVal password As String) As LoadCertificateResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/ValidarXml", ReplyAction:="http://tempuri.org/IService/ValidarXmlResponse")>  _
        Function ValidarXml(ByVal tokenEmpresa As String, ByVal tokenPassword As String, ByVal documento As String) As ValidateXML
        
    End Interface
    
End Namespace


Namespace ServiceDemoEnviarArchivo
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="ServiceDemoEnviarArchivo.IService")>  _
    Public Interface IService
        
        ''' <summary>
        ''' This contract takes a single data object rather than separate token parameters, so any
        ''' credentials must be carried inside that object.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/EnviarArchivo", ReplyAction:="http://tempuri.org/IService/EnviarArchivoResponse")>  _
        Function EnviarArchivo(ByVal data As uploadAttachment) As FileUploadResponse
        
    End Interface
    
End Namespace
