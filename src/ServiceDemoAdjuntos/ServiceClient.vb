Namespace ServiceDemoAdjuntos

    ''' <summary>
    ''' Client of the electronic-invoicing service. The parameterless constructor takes the one
    ''' endpoint of contract ServiceDemoAdjuntos.IService from the program's configuration file.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Partial Public Class ServiceClient
        Inherits System.ServiceModel.ClientBase(Of JalvaFen.ServiceDemoAdjuntos.IService)
        Implements JalvaFen.ServiceDemoAdjuntos.IService

        Public Sub New()
            MyBase.New
        End Sub

        Public Function Enviar(ByVal tokenEmpresa As String, ByVal tokenPassword As String, ByVal factura As JalvaFen.ServiceDemoAdjuntos.FacturaGeneral, ByVal adjuntos As String) As JalvaFen.ServiceDemoAdjuntos.DocumentResponse Implements JalvaFen.ServiceDemoAdjuntos.IService.Enviar
            Return MyBase.Channel.Enviar(tokenEmpresa, tokenPassword, factura, adjuntos)
        End Function

        Public Function EstadoDocumento(ByVal tokenEmpresa As String, ByVal tokenPassword As String, ByVal documento As String) As JalvaFen.ServiceDemoAdjuntos.DocumentStatusResponse Implements JalvaFen.ServiceDemoAdjuntos.IService.EstadoDocumento
            Return MyBase.Channel.EstadoDocumento(tokenEmpresa, tokenPassword, documento)
        End Function

        Public Function EnvioCorreo(ByVal tokenEmpresa As String, ByVal tokenPassword As String, ByVal documento As String, ByVal correo As String) As JalvaFen.ServiceDemoAdjuntos.SendEmailResponse Implements JalvaFen.ServiceDemoAdjuntos.IService.EnvioCorreo
            Return MyBase.Channel.EnvioCorreo(tokenEmpresa, tokenPassword, documento, correo)
        End Function

        Public Function DescargaPDF(ByVal tokenEmpresa As String, ByVal tokenPassword As String, ByVal documento As String) As JalvaFen.ServiceDemoAdjuntos.DownloadPDFResponse Implements JalvaFen.ServiceDemoAdjuntos.IService.DescargaPDF
            Return MyBase.Channel.DescargaPDF(tokenEmpresa, tokenPassword, documento)
        End Function

        Public Function DescargaXML(ByVal tokenEmpresa As String, ByVal tokenPassword As String, ByVal documento As String) As JalvaFen.ServiceDemoAdjuntos.DownloadXMLResponse Implements JalvaFen.ServiceDemoAdjuntos.IService.DescargaXML
            Return MyBase.Channel.DescargaXML(tokenEmpresa, tokenPassword, documento)
        End Function

        Public Function FoliosRestantes(ByVal tokenEmpresa As String, ByVal tokenPassword As String) As JalvaFen.ServiceDemoAdjuntos.FoliosRemainingResponse Implements JalvaFen.ServiceDemoAdjuntos.IService.FoliosRestantes
            Return MyBase.Channel.FoliosRestantes(tokenEmpresa, tokenPassword)
        End Function

        Public Function CargarCertificado(ByVal tokenEmpresa As String, ByVal tokenPassword As String, ByVal certificado As String, ByVal password As String) As JalvaFen.ServiceDemoAdjuntos.LoadCertificateResponse Implements JalvaFen.ServiceDemoAdjuntos.IService.CargarCertificado
            Return MyBase.Channel.CargarCertificado(tokenEmpresa, tokenPassword, certificado, password)
        End Function

        Public Function ValidarXml(ByVal tokenEmpresa As String, ByVal tokenPassword As String, ByVal documento As String) As JalvaFen.ServiceDemoAdjuntos.ValidateXML Implements JalvaFen.ServiceDemoAdjuntos.IService.ValidarXml
            Return MyBase.Channel.ValidarXml(tokenEmpresa, tokenPassword, documento)
        End Function
    End Class

End Namespace

Namespace ServiceDemoEnviarArchivo

    ''' <summary>
    ''' Client of the attachment upload; its endpoint is the one of contract
    ''' ServiceDemoEnviarArchivo.IService in the program's configuration file.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Partial Public Class ServiceClient
        Inherits System.ServiceModel.ClientBase(Of JalvaFen.ServiceDemoEnviarArchivo.IService)
        Implements JalvaFen.ServiceDemoEnviarArchivo.IService

        Public Sub New()
            MyBase.New
        End Sub

        Public Function EnviarArchivo(ByVal data As JalvaFen.ServiceDemoEnviarArchivo.uploadAttachment) As JalvaFen.ServiceDemoEnviarArchivo.FileUploadResponse Implements JalvaFen.ServiceDemoEnviarArchivo.IService.EnviarArchivo
            Return MyBase.Channel.EnviarArchivo(data)
        End Function
    End Class

End Namespace
