Namespace ServiceDemoAdjuntos
    ''' <summary>
    ''' Reply to DescargaPDF: documento carries the PDF as base64 text when codigo is 200.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="DownloadPDFResponse", [Namespace]:="http://schemas.datacontract.org/2004/07/Services.Response"),  _
     System.SerializableAttribute()>  _
    Partial Public Class DownloadPDFResponse
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codigoField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private documentoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private mensajeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private resultadoField As String
        
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property codigo() As Integer
            Get
                Return Me.codigoField
            End Get
            Set
                If (Me.codigoField.Equals(value) <> true) Then
                    Me.codigoField = value
                    Me.RaisePropertyChanged("codigo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property documento() As String
            Get
                Return Me.documentoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.documentoField, value) <> true) Then
                    Me.documentoField = value
                    Me.RaisePropertyChanged("documento")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property mensaje() As String
            Get
                Return Me.mensajeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.mensajeField, value) <> true) Then
                    Me.mensajeField = value
                    Me.RaisePropertyChanged("mensaje")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property resultado() As String
            Get
                Return Me.resultadoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.resultadoField, value) <> true) Then
                    Me.resultadoField = value
                    Me.RaisePropertyChanged("resultado")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply to DescargaXML: documento carries the XML as base64 text when codigo is 200.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="DownloadXMLResponse", [Namespace]:="http://schemas.datacontract.org/2004/07/Services.Response"),  _
     System.SerializableAttribute()>  _
    Partial Public Class DownloadXMLResponse
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codigoField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private documentoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private mensajeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private resultadoField As String
        
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property codigo() As Integer
            Get
                Return Me.codigoField
            End Get
            Set
                If (Me.codigoField.Equals(value) <> true) Then
                    Me.codigoField = value
                    Me.RaisePropertyChanged("codigo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property documento() As String
            Get
                Return Me.documentoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.documentoField, value) <> true) Then
                    Me.documentoField = value
                    Me.RaisePropertyChanged("documento")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property mensaje() As String
            Get
                Return Me.mensajeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.mensajeField, value) <> true) Then
                    Me.mensajeField = value
                    Me.RaisePropertyChanged("mensaje")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property resultado() As String
            Get
                Return Me.resultadoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.resultadoField, value) <> true) Then
                    Me.resultadoField = value
                    Me.RaisePropertyChanged("resultado")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply to FoliosRestantes: the numbers the company can still issue, valid when codigo is 200.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="FoliosRemainingResponse", [Namespace]:="http://schemas.datacontract.org/2004/07/Services.Response"),  _
     System.SerializableAttribute()>  _
    Partial Public Class FoliosRemainingResponse
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codigoField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private foliosRestantesField As Integer
        
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property codigo() As Integer
            Get
                Return Me.codigoField
            End Get
            Set
                If (Me.codigoField.Equals(value) <> true) Then
                    Me.codigoField = value
                    Me.RaisePropertyChanged("codigo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property foliosRestantes() As Integer
            Get
                Return Me.foliosRestantesField
            End Get
            Set
                If (Me.foliosRestantesField.Equals(value) <> true) Then
                    Me.foliosRestantesField = value
                    Me.RaisePropertyChanged("foliosRestantes")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply to CargarCertificado; the program reads none of its members.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="LoadCertificateResponse", [Namespace]:="http://schemas.datacontract.org/2004/07/Services.Response"),  _
     System.SerializableAttribute()>  _
    Partial Public Class LoadCertificateResponse
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply to ValidarXml; the program reads none of its members.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="ValidateXML", [Namespace]:="http://schemas.datacontract.org/2004/07/Services.Response"),  _
     System.SerializableAttribute()>  _
    Partial Public Class ValidateXML
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
Namespace ServiceDemoEnviarArchivo
    ''' <summary>
    ''' File attached to a document already accepted (numeroDocumento); archivo travels as base64.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="uploadAttachment", [Namespace]:="http://schemas.datacontract.org/2004/07/Services.Models.Object"),  _
     System.SerializableAttribute()>  _
    Partial Public Class uploadAttachment
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private archivoField() As Byte
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private enviarField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private formatoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private nombreField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private numeroDocumentoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private tipoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private tokenEmpresaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private tokenPasswordField As String
        
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property archivo() As Byte()
            Get
                Return Me.archivoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.archivoField, value) <> true) Then
                    Me.archivoField = value
                    Me.RaisePropertyChanged("archivo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property enviar() As String
            Get
                Return Me.enviarField
            End Get
            Set
                If (Object.ReferenceEquals(Me.enviarField, value) <> true) Then
                    Me.enviarField = value
                    Me.RaisePropertyChanged("enviar")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property formato() As String
            Get
                Return Me.formatoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.formatoField, value) <> true) Then
                    Me.formatoField = value
                    Me.RaisePropertyChanged("formato")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property nombre() As String
            Get
                Return Me.nombreField
            End Get
            Set
                If (Object.ReferenceEquals(Me.nombreField, value) <> true) Then
                    Me.nombreField = value
                    Me.RaisePropertyChanged("nombre")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property numeroDocumento() As String
            Get
                Return Me.numeroDocumentoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.numeroDocumentoField, value) <> true) Then
                    Me.numeroDocumentoField = value
                    Me.RaisePropertyChanged("numeroDocumento")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property tipo() As String
            Get
                Return Me.tipoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.tipoField, value) <> true) Then
                    Me.tipoField = value
                    Me.RaisePropertyChanged("tipo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property tokenEmpresa() As String
            Get
                Return Me.tokenEmpresaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.tokenEmpresaField, value) <> true) Then
                    Me.tokenEmpresaField = value
                    Me.RaisePropertyChanged("tokenEmpresa")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property tokenPassword() As String
            Get
                Return Me.tokenPasswordField
            End Get
            Set
                If (Object.ReferenceEquals(Me.tokenPasswordField, value) <> true) Then
                    Me.tokenPasswordField = value
                    Me.RaisePropertyChanged("tokenPassword")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply to EnviarArchivo: 200 when the file was attached.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="FileUploadResponse", [Namespace]:="http://schemas.datacontract.org/2004/07/Services.Response"),  _
     System.SerializableAttribute()>  _
    Partial Public Class FileUploadResponse
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codigoField As Integer
        
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property codigo() As Integer
            Get
                Return Me.codigoField
            End Get
            Set
                If (Me.codigoField.Equals(value) <> true) Then
                    Me.codigoField = value
                    Me.RaisePropertyChanged("codigo")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
