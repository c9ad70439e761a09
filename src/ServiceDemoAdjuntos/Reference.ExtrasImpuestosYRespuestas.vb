' Defines five message classes that the data contract serializer maps to and from XML: Extras and
' FacturaImpuestos in the Services.Models.Object contract namespace, and DocumentResponse,
' DocumentStatusResponse and SendEmailResponse in Services.Response. Each class follows one
' pattern: a private backing field per value, a DataMember property whose setter stores a changed
' value and then raises PropertyChanged, and an ExtensionData slot for XML elements that no
' property matched. The classes share no state and call nothing outside themselves. An instance is
' filled either by deserialization, which goes through the same property setters, or by assigning
' properties in any order.
Namespace ServiceDemoAdjuntos
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="Extras", [Namespace]:="http://schemas.datacontract.org/2004/07/Services.Models.Object"),  _
     System.SerializableAttribute()>  _
    Partial Public Class Extras
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds the incoming elements of this contract that match no DataMember, so that
        ''' deserializing an object and then serializing it again writes those elements back out. It
        ''' stays Nothing when every element was recognized. NonSerialized keeps it out of
        ''' formatters that work from SerializableAttribute, which would otherwise write it along
        ''' with the other private fields.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets a SerializableAttribute-based formatter read a stream that lacks this
        ''' field without failing, leaving it Nothing. The data contract side is just as lenient,
        ''' because DataMember defaults to not required, so a message without a controlInterno1
        ''' element also leaves Nothing here.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private controlInterno1Field As String
        
        ''' <summary>
        ''' Same optional rule as controlInterno1Field: absent input leaves Nothing, not an empty
        ''' string, so callers must test for both when they check for a missing value.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private controlInterno2Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private nombreField As String
        
        ''' <summary>
        ''' Whatever text the service sends for pdf is stored unchanged; nothing in this class
        ''' checks, decodes or converts it.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private pdfField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private valorField As String
        
        ''' <summary>
        ''' Kept as a String, so the serializer writes it as escaped text content of its element
        ''' rather than as nested XML.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private xmlField As String
        
        ''' <summary>
        ''' Browsable(False) hides this bookkeeping property from designer property grids. Unlike
        ''' the data properties, its setter raises no PropertyChanged, so replacing the extension
        ''' data is invisible to listeners.
        ''' </summary>
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Because DataMember gives no Name, the XML element is named exactly controlInterno1, case
        ''' included, and renaming the property renames the element on the wire. With no Order set,
        ''' members are written in ordinal alphabetical order: controlInterno1, controlInterno2,
        ''' nombre, pdf, valor, xml. An element that arrives out of that order is not matched to its
        ''' member.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property controlInterno1() As String
            Get
                Return Me.controlInterno1Field
            End Get
            Set
                ' The change test compares references, not text. Assigning a different String
                ' instance with the same characters counts as a change, so it is stored and
                ' notified. Assigning the same instance, or Nothing while the field is already
                ' Nothing, does nothing. Example: the field holds "abc" from deserialization, and
                ' assigning a newly built "abc" still raises the event.
                If (Object.ReferenceEquals(Me.controlInterno1Field, value) <> true) Then
                    ' The value is stored before notifying, so a handler that reads
                    ' controlInterno1 sees the new value.
                    Me.controlInterno1Field = value
                    Me.RaisePropertyChanged("controlInterno1")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property controlInterno2() As String
            Get
                Return Me.controlInterno2Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.controlInterno2Field, value) <> true) Then
                    Me.controlInterno2Field = value
                    Me.RaisePropertyChanged("controlInterno2")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property nombre() As String
            Get
                Return Me.nombreField
            End Get
            Set
                ' Same reference-based test as the other String setters: a value that is textually
                ' equal but a distinct instance still fires "nombre".
                If (Object.ReferenceEquals(Me.nombreField, value) <> true) Then
                    Me.nombreField = value
                    Me.RaisePropertyChanged("nombre")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property pdf() As String
            Get
                Return Me.pdfField
            End Get
            Set
                If (Object.ReferenceEquals(Me.pdfField, value) <> true) Then
                    Me.pdfField = value
                    Me.RaisePropertyChanged("pdf")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property valor() As String
            Get
                Return Me.valorField
            End Get
            Set
                If (Object.ReferenceEquals(Me.valorField, value) <> true) Then
                    Me.valorField = value
                    Me.RaisePropertyChanged("valor")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property xml() As String
            Get
                Return Me.xmlField
            End Get
            Set
                If (Object.ReferenceEquals(Me.xmlField, value) <> true) Then
                    Me.xmlField = value
                    Me.RaisePropertyChanged("xml")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Handlers run synchronously inside the setter that changed the value, on the caller's
        ''' thread. If a handler throws, the exception leaves that setter after the field has
        ''' already been updated.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' In Visual Basic, RaiseEvent with no subscribers does nothing, so the setters need no
        ''' null check. During deserialization the setters run too, but no handler is attached yet,
        ''' so no one sees those notifications. The name is a literal string that must be kept equal
        ''' to the property name by hand.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="FacturaImpuestos", [Namespace]:="http://schemas.datacontract.org/2004/07/Services.Models.Object"),  _
     System.SerializableAttribute()>  _
    Partial Public Class FacturaImpuestos
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Per-instance store for unrecognized FacturaImpuestos elements. It is preserved across a
        ''' read-then-write round trip and excluded from SerializableAttribute formatters.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Every amount and rate in this contract is a String, so this class does no parsing,
        ''' rounding or culture formatting. A base sent as "1000.50" is returned as exactly
        ''' "1000.50". Any arithmetic must first convert the text, and must handle Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private baseImponibleTOTALImpField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codigoTOTALImpField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private controlInternoField As String
        
        ''' <summary>
        ''' Held as text like the other totals. An absent element leaves Nothing, which code
        ''' converting to a number has to treat separately from an empty string.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private porcentajeTOTALImpField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private valorTOTALImpField As String
        
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' No member sets Order, so the element order on the wire is ordinal alphabetical:
        ''' baseImponibleTOTALImp, codigoTOTALImp, controlInterno, porcentajeTOTALImp,
        ''' valorTOTALImp. The element names are the property names exactly as spelled, mixed case
        ''' included.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property baseImponibleTOTALImp() As String
            Get
                Return Me.baseImponibleTOTALImpField
            End Get
            Set
                ' Reference comparison again: re-assigning an equal amount built as a new string
                ' raises "baseImponibleTOTALImp" even though the text did not change.
                If (Object.ReferenceEquals(Me.baseImponibleTOTALImpField, value) <> true) Then
                    ' The field is updated before the event, so handlers that recompute totals
                    ' read the new amount.
                    Me.baseImponibleTOTALImpField = value
                    Me.RaisePropertyChanged("baseImponibleTOTALImp")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property codigoTOTALImp() As String
            Get
                Return Me.codigoTOTALImpField
            End Get
            Set
                If (Object.ReferenceEquals(Me.codigoTOTALImpField, value) <> true) Then
                    Me.codigoTOTALImpField = value
                    Me.RaisePropertyChanged("codigoTOTALImp")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property controlInterno() As String
            Get
                Return Me.controlInternoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.controlInternoField, value) <> true) Then
                    Me.controlInternoField = value
                    Me.RaisePropertyChanged("controlInterno")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property porcentajeTOTALImp() As String
            Get
                Return Me.porcentajeTOTALImpField
            End Get
            Set
                ' The same test applies to the rate: re-sending an identical percentage string
                ' that the caller built separately still counts as a change.
                If (Object.ReferenceEquals(Me.porcentajeTOTALImpField, value) <> true) Then
                    Me.porcentajeTOTALImpField = value
                    Me.RaisePropertyChanged("porcentajeTOTALImp")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property valorTOTALImp() As String
            Get
                Return Me.valorTOTALImpField
            End Get
            Set
                If (Object.ReferenceEquals(Me.valorTOTALImpField, value) <> true) Then
                    Me.valorTOTALImpField = value
                    Me.RaisePropertyChanged("valorTOTALImp")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Listeners attached here are notified once per accepted assignment of a data property,
        ''' never for ExtensionData.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' The property name is passed as a literal, so a renamed property must have its string
        ''' changed too, or bound clients listening for the new name will not refresh.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="DocumentResponse", [Namespace]:="http://schemas.datacontract.org/2004/07/Services.Response"),  _
     System.SerializableAttribute()>  _
    Partial Public Class DocumentResponse
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Keeps unrecognized DocumentResponse elements, so fields the service adds later survive
        ''' being read and written back by this client.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' An Integer can never be Nothing. A response without a codigo element leaves 0 here,
        ''' which cannot be told apart from a service that sent 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codigoField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private consecutivoDocumentoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private cufeField As String
        
        ''' <summary>
        ''' The response date is kept as text, with no parsing, so its format and time zone are
        ''' whatever the service wrote.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private fechaRespuestaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private mensajeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private resultadoField As String
        
        ''' <summary>
        ''' The document XML travels as a String member, so the serializer escapes it as text inside
        ''' the xml element instead of embedding it as child elements.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private xmlField As String
        
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Element order for this contract is codigo, consecutivoDocumento, cufe, fechaRespuesta,
        ''' mensaje, resultado, xml, because members without Order are sorted ordinally by name.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property codigo() As Integer
            Get
                Return Me.codigoField
            End Get
            Set
                ' The Integer is compared by value. Setting 0 on a new instance raises nothing,
                ' because the field already defaults to 0. Going from 0 to 5 notifies once, and
                ' assigning 5 again does not.
                If (Me.codigoField.Equals(value) <> true) Then
                    ' The value is stored before notifying, so a handler reading codigo sees the
                    ' new code.
                    Me.codigoField = value
                    Me.RaisePropertyChanged("codigo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property consecutivoDocumento() As String
            Get
                Return Me.consecutivoDocumentoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.consecutivoDocumentoField, value) <> true) Then
                    Me.consecutivoDocumentoField = value
                    Me.RaisePropertyChanged("consecutivoDocumento")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property cufe() As String
            Get
                Return Me.cufeField
            End Get
            Set
                ' The cufe setter uses the reference test, so assigning a separately built copy of
                ' the same string still raises "cufe".
                If (Object.ReferenceEquals(Me.cufeField, value) <> true) Then
                    Me.cufeField = value
                    Me.RaisePropertyChanged("cufe")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property fechaRespuesta() As String
            Get
                Return Me.fechaRespuestaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.fechaRespuestaField, value) <> true) Then
                    Me.fechaRespuestaField = value
                    Me.RaisePropertyChanged("fechaRespuesta")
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
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property xml() As String
            Get
                Return Me.xmlField
            End Get
            Set
                If (Object.ReferenceEquals(Me.xmlField, value) <> true) Then
                    Me.xmlField = value
                    Me.RaisePropertyChanged("xml")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' This helper is separate from the other classes' copies. Each class raises only its own
        ''' PropertyChanged, with its own instance as sender.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="DocumentStatusResponse", [Namespace]:="http://schemas.datacontract.org/2004/07/Services.Response"),  _
     System.SerializableAttribute()>  _
    Partial Public Class DocumentStatusResponse
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Extension store for DocumentStatusResponse. It is filled only with elements whose names
        ''' or positions match none of this class's eleven data members.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private acuseComentarioField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private acuseEstatusField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private acuseResponsableField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private acuseRespuestaField As String
        
        ''' <summary>
        ''' Defaults to 0 when the element is absent, as with the other Integer members.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codigoField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private cufeField As String
        
        ''' <summary>
        ''' The second Integer in this contract. Like codigoField, a missing element leaves 0, so 0
        ''' is both "not sent" and a real status value.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private estatusDocumentoField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private fechaDocumentoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private mensajeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private mensajeDocumentoField As String
        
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
        
        ''' <summary>
        ''' With no Order set, the wire order is acuseComentario, acuseEstatus, acuseResponsable,
        ''' acuseRespuesta, codigo, cufe, estatusDocumento, fechaDocumento, mensaje,
        ''' mensajeDocumento, resultado. "Responsable" sorts before "Respuesta" because o precedes
        ''' u, and mensaje precedes mensajeDocumento as its prefix.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property acuseComentario() As String
            Get
                Return Me.acuseComentarioField
            End Get
            Set
                If (Object.ReferenceEquals(Me.acuseComentarioField, value) <> true) Then
                    Me.acuseComentarioField = value
                    Me.RaisePropertyChanged("acuseComentario")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property acuseEstatus() As String
            Get
                Return Me.acuseEstatusField
            End Get
            Set
                ' acuseEstatus is a String compared by reference, while estatusDocumento is an
                ' Integer compared by value. The two status setters therefore decide differently
                ' what counts as a change.
                If (Object.ReferenceEquals(Me.acuseEstatusField, value) <> true) Then
                    Me.acuseEstatusField = value
                    Me.RaisePropertyChanged("acuseEstatus")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property acuseResponsable() As String
            Get
                Return Me.acuseResponsableField
            End Get
            Set
                If (Object.ReferenceEquals(Me.acuseResponsableField, value) <> true) Then
                    Me.acuseResponsableField = value
                    Me.RaisePropertyChanged("acuseResponsable")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property acuseRespuesta() As String
            Get
                Return Me.acuseRespuestaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.acuseRespuestaField, value) <> true) Then
                    Me.acuseRespuestaField = value
                    Me.RaisePropertyChanged("acuseRespuesta")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property codigo() As Integer
            Get
                Return Me.codigoField
            End Get
            Set
                ' The value test means repeated assignments of the same code raise the event only
                ' the first time.
                If (Me.codigoField.Equals(value) <> true) Then
                    Me.codigoField = value
                    Me.RaisePropertyChanged("codigo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property cufe() As String
            Get
                Return Me.cufeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.cufeField, value) <> true) Then
                    Me.cufeField = value
                    Me.RaisePropertyChanged("cufe")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property estatusDocumento() As Integer
            Get
                Return Me.estatusDocumentoField
            End Get
            Set
                ' Example: a status that moves from 0 to 2 raises "estatusDocumento" once. A later
                ' assignment of 2 leaves the field and listeners untouched.
                If (Me.estatusDocumentoField.Equals(value) <> true) Then
                    Me.estatusDocumentoField = value
                    Me.RaisePropertyChanged("estatusDocumento")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property fechaDocumento() As String
            Get
                Return Me.fechaDocumentoField
            End Get
            Set
                ' The document date is text like fechaRespuesta in DocumentResponse. The reference
                ' test fires on any new string instance, even with the same date.
                If (Object.ReferenceEquals(Me.fechaDocumentoField, value) <> true) Then
                    Me.fechaDocumentoField = value
                    Me.RaisePropertyChanged("fechaDocumento")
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
        Public Property mensajeDocumento() As String
            Get
                Return Me.mensajeDocumentoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.mensajeDocumentoField, value) <> true) Then
                    Me.mensajeDocumentoField = value
                    Me.RaisePropertyChanged("mensajeDocumento")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property resultado() As String
            Get
                Return Me.resultadoField
            End Get
            Set
                ' The result is stored before the event is raised, which keeps a handler's reads
                ' consistent with the change it is told about.
                If (Object.ReferenceEquals(Me.resultadoField, value) <> true) Then
                    Me.resultadoField = value
                    Me.RaisePropertyChanged("resultado")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Handlers run synchronously within the setter call, so slow handlers slow down
        ''' deserialization-free property assignment in the caller.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="SendEmailResponse", [Namespace]:="http://schemas.datacontract.org/2004/07/Services.Response"),  _
     System.SerializableAttribute()>  _
    Partial Public Class SendEmailResponse
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Extension store for SendEmailResponse. It keeps elements beyond codigo, mensaje and
        ''' resultado for a round trip.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Integer default 0 applies when codigo is missing from the response.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codigoField As Integer
        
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
        
        ''' <summary>
        ''' Wire order is codigo, mensaje, resultado, the ordinal alphabetical order used when
        ''' members give no Order.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property codigo() As Integer
            Get
                Return Me.codigoField
            End Get
            Set
                ' The value comparison means 0 assigned to a fresh instance is not reported, since
                ' the field already holds 0.
                If (Me.codigoField.Equals(value) <> true) Then
                    Me.codigoField = value
                    Me.RaisePropertyChanged("codigo")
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
                ' The reference test: the same text in a new String instance is still treated as a
                ' change and notified.
                If (Object.ReferenceEquals(Me.resultadoField, value) <> true) Then
                    Me.resultadoField = value
                    Me.RaisePropertyChanged("resultado")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' The name string must match the property being set. Each setter in this class passes its
        ''' own property's name literally.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
End Namespace
