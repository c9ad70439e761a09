' Holds the invoice data contracts exchanged with a service through the DataContractSerializer.
' FacturaGeneral is the root object: it owns one Cliente, an array of FacturaDetalle lines, and
' arrays of FacturaImpuestos and Extras, while each FacturaDetalle carries its own
' FacturaImpuestos array. Every DataMember property stores into a private field and then calls
' RaisePropertyChanged, so data-bound views see edits made through the properties. Every scalar
' value, amounts and dates included, is a String, so no parsing, rounding or validation happens
' here. Each class also keeps an ExtensionData slot, so elements it does not recognise survive a
' read-then-write round trip.
Namespace ServiceDemoAdjuntos
    
    ''' <summary>
    ''' Maps the class to the wire contract named FacturaGeneral in the given XML namespace. The
    ''' serializer matches incoming elements by this name and namespace, so changing either string
    ''' stops the class from reading or writing the service's messages, even though it still
    ''' compiles. DebuggerStepThrough makes the debugger step over the accessors below, so a
    ''' breakpoint must go inside one to stop there. Serializable also opts the private fields into
    ''' runtime serialization, which is what the NonSerialized and OptionalField attributes on them
    ''' act on.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="FacturaGeneral", [Namespace]:="http://schemas.datacontract.org/2004/07/Services.Models.Object"),  _
     System.SerializableAttribute()>  _
    Public Class FacturaGeneral
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The DataContractSerializer fills this with any incoming elements that match no
        ''' DataMember here, and it writes them out again when the object is serialized back.
        ''' NonSerialized keeps this slot out of runtime serialization of the fields, so it travels
        ''' only through the data-contract path.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets runtime serialization read a stream that lacks this field without
        ''' failing; the field is then left Nothing. The same holds for each field below that
        ''' carries this attribute.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private clienteField As JalvaFen.ServiceDemoAdjuntos.Cliente
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private consecutivoDocumentoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private consecutivoDocumentoModificadoField As String
        
        ''' <summary>
        ''' Invoice lines are held as a plain array, and the property returns this same instance.
        ''' Changing an element in place is therefore visible to every holder of the array, but it
        ''' raises no PropertyChanged, because the setter compares only the array reference.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private detalleDeFacturaField() As JalvaFen.ServiceDemoAdjuntos.FacturaDetalle
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private estadoPagoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private extrasField() As JalvaFen.ServiceDemoAdjuntos.Extras
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private fechaEmisionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private fechaEmisionDocumentoModificadoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private fechaVencimientoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private icotermsField As String
        
        ''' <summary>
        ''' Kept as text exactly as set, so "1500.00" and "1500" are different values here. Nothing
        ''' in this class checks this value against the line totals or the other total fields.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private importeTotalField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private impuestosGeneralesField() As JalvaFen.ServiceDemoAdjuntos.FacturaImpuestos
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private informacionAdicionalField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private medioPagoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private monedaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private motivoNotaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private propinaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private rangoNumeracionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private tipoDocumentoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private totalDescuentosField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private totalSinImpuestosField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private uuidDocumentoModificadoField As String
        
        ''' <summary>
        ''' Implements IExtensibleDataObject; the serializer reads and writes the store of unknown
        ''' members through this property. Browsable(false) hides it from property grids and
        ''' designers. Unlike the data properties, the setter has no change test and raises no
        ''' PropertyChanged.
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
        ''' A DataMember without a Name is serialized under the property name as written, so the
        ''' element is "cliente" in lower case; renaming the property renames the element. With no
        ''' Order set, the serializer writes members in alphabetical order, which matches the order
        ''' of the members here, and a new member lands in its alphabetical slot. Replacing the
        ''' Cliente raises "cliente" here, but edits inside the Cliente raise PropertyChanged only
        ''' on that Cliente instance.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property cliente() As JalvaFen.ServiceDemoAdjuntos.Cliente
            Get
                Return Me.clienteField
            End Get
            Set
                ' The store and the event are skipped when the same Cliente instance is assigned,
                ' or when Nothing is assigned over Nothing. Any other instance is stored and
                ' raises "cliente", even one whose contents are identical.
                If (Object.ReferenceEquals(Me.clienteField, value) <> true) Then
                    Me.clienteField = value
                    Me.RaisePropertyChanged("cliente")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property consecutivoDocumento() As String
            Get
                Return Me.consecutivoDocumentoField
            End Get
            Set
                ' ReferenceEquals on Strings compares instances, not text. Assigning a string
                ' built at run time with the same characters as the current one still stores it
                ' and raises "consecutivoDocumento", while reassigning the very same instance is
                ' skipped. Listeners must therefore tolerate events in which the visible value did
                ' not change.
                If (Object.ReferenceEquals(Me.consecutivoDocumentoField, value) <> true) Then
                    Me.consecutivoDocumentoField = value
                    Me.RaisePropertyChanged("consecutivoDocumento")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The members describing a modified document, together with motivoNota, are independent
        ''' strings. Nothing here requires them to be filled together, or ties them to a particular
        ''' tipoDocumento.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property consecutivoDocumentoModificado() As String
            Get
                Return Me.consecutivoDocumentoModificadoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.consecutivoDocumentoModificadoField, value) <> true) Then
                    Me.consecutivoDocumentoModificadoField = value
                    Me.RaisePropertyChanged("consecutivoDocumentoModificado")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Nothing is allowed here. With the default DataMember settings, a Nothing array is
        ''' written as a nil element rather than left out. A message without this element leaves the
        ''' property Nothing, so readers should test for Nothing before iterating.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property detalleDeFactura() As JalvaFen.ServiceDemoAdjuntos.FacturaDetalle()
            Get
                Return Me.detalleDeFacturaField
            End Get
            Set
                ' Only a different array reference counts as a change. Assigning a new array
                ' raises "detalleDeFactura", but writing through the returned array, as in
                ' detalleDeFactura(0) = x, changes the shared array and raises nothing.
                If (Object.ReferenceEquals(Me.detalleDeFacturaField, value) <> true) Then
                    Me.detalleDeFacturaField = value
                    Me.RaisePropertyChanged("detalleDeFactura")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property estadoPago() As String
            Get
                Return Me.estadoPagoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.estadoPagoField, value) <> true) Then
                    Me.estadoPagoField = value
                    Me.RaisePropertyChanged("estadoPago")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property extras() As JalvaFen.ServiceDemoAdjuntos.Extras()
            Get
                Return Me.extrasField
            End Get
            Set
                ' Follows the same rules as detalleDeFactura: Nothing is accepted, and only
                ' replacing the whole array raises "extras".
                If (Object.ReferenceEquals(Me.extrasField, value) <> true) Then
                    Me.extrasField = value
                    Me.RaisePropertyChanged("extras")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Dates are plain text as well. No format is enforced, so the string must already be in
        ''' whatever form the receiving service accepts.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property fechaEmision() As String
            Get
                Return Me.fechaEmisionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.fechaEmisionField, value) <> true) Then
                    Me.fechaEmisionField = value
                    Me.RaisePropertyChanged("fechaEmision")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property fechaEmisionDocumentoModificado() As String
            Get
                Return Me.fechaEmisionDocumentoModificadoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.fechaEmisionDocumentoModificadoField, value) <> true) Then
                    Me.fechaEmisionDocumentoModificadoField = value
                    Me.RaisePropertyChanged("fechaEmisionDocumentoModificado")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property fechaVencimiento() As String
            Get
                Return Me.fechaVencimientoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.fechaVencimientoField, value) <> true) Then
                    Me.fechaVencimientoField = value
                    Me.RaisePropertyChanged("fechaVencimiento")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property icoterms() As String
            Get
                Return Me.icotermsField
            End Get
            Set
                If (Object.ReferenceEquals(Me.icotermsField, value) <> true) Then
                    Me.icotermsField = value
                    Me.RaisePropertyChanged("icoterms")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The total, totalDescuentos and totalSinImpuestos are stored independently. For example,
        ''' setting totalSinImpuestos to "100.00" and totalDescuentos to "10.00" leaves importeTotal
        ''' at whatever it was last assigned, because nothing here adds the values up.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property importeTotal() As String
            Get
                Return Me.importeTotalField
            End Get
            Set
                If (Object.ReferenceEquals(Me.importeTotalField, value) <> true) Then
                    Me.importeTotalField = value
                    Me.RaisePropertyChanged("importeTotal")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Invoice-level taxes use the same FacturaImpuestos type as each line's impuestosDetalles.
        ''' If one array instance is assigned to both places, they share elements, and a change made
        ''' through one is seen through the other.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property impuestosGenerales() As JalvaFen.ServiceDemoAdjuntos.FacturaImpuestos()
            Get
                Return Me.impuestosGeneralesField
            End Get
            Set
                If (Object.ReferenceEquals(Me.impuestosGeneralesField, value) <> true) Then
                    Me.impuestosGeneralesField = value
                    Me.RaisePropertyChanged("impuestosGenerales")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property informacionAdicional() As String
            Get
                Return Me.informacionAdicionalField
            End Get
            Set
                If (Object.ReferenceEquals(Me.informacionAdicionalField, value) <> true) Then
                    Me.informacionAdicionalField = value
                    Me.RaisePropertyChanged("informacionAdicional")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property medioPago() As String
            Get
                Return Me.medioPagoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.medioPagoField, value) <> true) Then
                    Me.medioPagoField = value
                    Me.RaisePropertyChanged("medioPago")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property moneda() As String
            Get
                Return Me.monedaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.monedaField, value) <> true) Then
                    Me.monedaField = value
                    Me.RaisePropertyChanged("moneda")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property motivoNota() As String
            Get
                Return Me.motivoNotaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.motivoNotaField, value) <> true) Then
                    Me.motivoNotaField = value
                    Me.RaisePropertyChanged("motivoNota")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property propina() As String
            Get
                Return Me.propinaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.propinaField, value) <> true) Then
                    Me.propinaField = value
                    Me.RaisePropertyChanged("propina")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property rangoNumeracion() As String
            Get
                Return Me.rangoNumeracionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.rangoNumeracionField, value) <> true) Then
                    Me.rangoNumeracionField = value
                    Me.RaisePropertyChanged("rangoNumeracion")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' A plain string. No code here changes which members are serialized based on its value,
        ''' because every DataMember is written whatever it holds.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property tipoDocumento() As String
            Get
                Return Me.tipoDocumentoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.tipoDocumentoField, value) <> true) Then
                    Me.tipoDocumentoField = value
                    Me.RaisePropertyChanged("tipoDocumento")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property totalDescuentos() As String
            Get
                Return Me.totalDescuentosField
            End Get
            Set
                If (Object.ReferenceEquals(Me.totalDescuentosField, value) <> true) Then
                    Me.totalDescuentosField = value
                    Me.RaisePropertyChanged("totalDescuentos")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property totalSinImpuestos() As String
            Get
                Return Me.totalSinImpuestosField
            End Get
            Set
                If (Object.ReferenceEquals(Me.totalSinImpuestosField, value) <> true) Then
                    Me.totalSinImpuestosField = value
                    Me.RaisePropertyChanged("totalSinImpuestos")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property uuidDocumentoModificado() As String
            Get
                Return Me.uuidDocumentoModificadoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.uuidDocumentoModificadoField, value) <> true) Then
                    Me.uuidDocumentoModificadoField = value
                    Me.RaisePropertyChanged("uuidDocumentoModificado")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Declaring the event makes VB create a hidden delegate field named PropertyChangedEvent,
        ''' which RaisePropertyChanged reads directly. Only DataMember properties form the data
        ''' contract, so attached handlers are not part of the wire data.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Every data setter calls this after the field is stored, so a handler that reads the
        ''' property inside the event sees the new value. It is Protected so a subclass can raise
        ''' notifications for members it adds. The name passed must match the property name exactly,
        ''' because bindings look properties up by that string; a mistyped name leaves bound views
        ''' stale without any error.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Copying the delegate to a local first means that a handler removed on another thread
            ' between the test and the call cannot turn the call into a null dereference. The
            ' handlers invoked are those present at the moment of the copy.
            Dim handler As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' With no subscribers the backing field is Nothing, so a property set only stores the
            ' value. This is the case while the serializer fills a freshly created object, before
            ' anyone has attached a handler.
            If (Not (handler) Is Nothing) Then
                ' Passes this instance as sender. Handlers run synchronously on the caller's
                ' thread, so an exception thrown by a handler propagates out of the property
                ' setter after the field has already changed.
                handler(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' The customer contract, serialized as Cliente in the same XML namespace as FacturaGeneral,
    ''' which holds one of these in its cliente member. It repeats the invoice's pattern of
    ''' reference-checked setters, and its PropertyChanged event is separate from the invoice's.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="Cliente", [Namespace]:="http://schemas.datacontract.org/2004/07/Services.Models.Object"),  _
     System.SerializableAttribute()>  _
    Public Class Cliente
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Unknown customer elements are kept here, apart from the invoice's own ExtensionData, so
        ''' each nested object round-trips its own extra members.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private apellidoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ciudadField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private departamentoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private direccionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private emailField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private nombreRazonSocialField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private notificarField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private numeroDocumentoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private paisField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private referencia2Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private regimenField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private segundoNombreField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private subDivisionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private telefonoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private tipoIdentificacionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private tipoPersonaField As String
        
        ''' <summary>
        ''' Hidden from designers like the invoice's ExtensionData, and it also raises no change
        ''' event when set.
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
        ''' The element name is the property name as written, "apellido", and the serializer matches
        ''' names case-sensitively. An "Apellido" element in a message would be treated as unknown
        ''' and kept in ExtensionData, leaving this property Nothing. An element that arrives out of
        ''' alphabetical order is treated the same way.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property apellido() As String
            Get
                Return Me.apellidoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.apellidoField, value) <> true) Then
                    Me.apellidoField = value
                    Me.RaisePropertyChanged("apellido")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ciudad() As String
            Get
                Return Me.ciudadField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ciudadField, value) <> true) Then
                    Me.ciudadField = value
                    Me.RaisePropertyChanged("ciudad")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property departamento() As String
            Get
                Return Me.departamentoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.departamentoField, value) <> true) Then
                    Me.departamentoField = value
                    Me.RaisePropertyChanged("departamento")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property direccion() As String
            Get
                Return Me.direccionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.direccionField, value) <> true) Then
                    Me.direccionField = value
                    Me.RaisePropertyChanged("direccion")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property email() As String
            Get
                Return Me.emailField
            End Get
            Set
                If (Object.ReferenceEquals(Me.emailField, value) <> true) Then
                    Me.emailField = value
                    Me.RaisePropertyChanged("email")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property nombreRazonSocial() As String
            Get
                Return Me.nombreRazonSocialField
            End Get
            Set
                If (Object.ReferenceEquals(Me.nombreRazonSocialField, value) <> true) Then
                    Me.nombreRazonSocialField = value
                    Me.RaisePropertyChanged("nombreRazonSocial")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Held as text like the other customer values; no check limits it to a particular set of
        ''' values.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property notificar() As String
            Get
                Return Me.notificarField
            End Get
            Set
                If (Object.ReferenceEquals(Me.notificarField, value) <> true) Then
                    Me.notificarField = value
                    Me.RaisePropertyChanged("notificar")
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
        Public Property pais() As String
            Get
                Return Me.paisField
            End Get
            Set
                If (Object.ReferenceEquals(Me.paisField, value) <> true) Then
                    Me.paisField = value
                    Me.RaisePropertyChanged("pais")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property referencia2() As String
            Get
                Return Me.referencia2Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.referencia2Field, value) <> true) Then
                    Me.referencia2Field = value
                    Me.RaisePropertyChanged("referencia2")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property regimen() As String
            Get
                Return Me.regimenField
            End Get
            Set
                If (Object.ReferenceEquals(Me.regimenField, value) <> true) Then
                    Me.regimenField = value
                    Me.RaisePropertyChanged("regimen")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property segundoNombre() As String
            Get
                Return Me.segundoNombreField
            End Get
            Set
                If (Object.ReferenceEquals(Me.segundoNombreField, value) <> true) Then
                    Me.segundoNombreField = value
                    Me.RaisePropertyChanged("segundoNombre")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property subDivision() As String
            Get
                Return Me.subDivisionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.subDivisionField, value) <> true) Then
                    Me.subDivisionField = value
                    Me.RaisePropertyChanged("subDivision")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property telefono() As String
            Get
                Return Me.telefonoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.telefonoField, value) <> true) Then
                    Me.telefonoField = value
                    Me.RaisePropertyChanged("telefono")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property tipoIdentificacion() As String
            Get
                Return Me.tipoIdentificacionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.tipoIdentificacionField, value) <> true) Then
                    Me.tipoIdentificacionField = value
                    Me.RaisePropertyChanged("tipoIdentificacion")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property tipoPersona() As String
            Get
                Return Me.tipoPersonaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.tipoPersonaField, value) <> true) Then
                    Me.tipoPersonaField = value
                    Me.RaisePropertyChanged("tipoPersona")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' A FacturaGeneral listener hears of an edit to this Cliente only if it also subscribes to
        ''' this event.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Same mechanism as the invoice's RaisePropertyChanged: it is called after the field
        ''' changes, and the name must match the property exactly.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' A local copy, so that a concurrent unsubscribe between the test and the call cannot
            ' null the delegate.
            Dim handler As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (handler) Is Nothing) Then
                handler(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' One invoice line, serialized as FacturaDetalle in the shared XML namespace.
    ''' FacturaGeneral.detalleDeFactura holds an array of these, and each line can carry its own tax
    ''' array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="FacturaDetalle", [Namespace]:="http://schemas.datacontract.org/2004/07/Services.Models.Object"),  _
     System.SerializableAttribute()>  _
    Public Class FacturaDetalle
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds unknown elements of this line only; the invoice and customer keep theirs
        ''' separately.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private cantidadUnidadesField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codigoProductoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private descripcionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private descuentoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private detalleAdicionalNombreField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private detalleAdicionalValorField As String
        
        ''' <summary>
        ''' Line-level taxes, of the same FacturaImpuestos type as the invoice's impuestosGenerales.
        ''' Nothing here derives one from the other, so keeping them consistent is up to the caller.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private impuestosDetallesField() As JalvaFen.ServiceDemoAdjuntos.FacturaImpuestos
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private precioTotalField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private precioTotalSinImpuestosField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private precioVentaUnitarioField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private serialesField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private unidadMedidaField As String
        
        ''' <summary>
        ''' Hidden from designers and set without a change test or event, as in the other two
        ''' classes.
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
        ''' Quantity and prices are independent strings, and setting one never recomputes another.
        ''' For example, setting cantidadUnidades to "3" and precioVentaUnitario to "10.00" leaves
        ''' precioTotal at whatever was last assigned, not "30.00".
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property cantidadUnidades() As String
            Get
                Return Me.cantidadUnidadesField
            End Get
            Set
                If (Object.ReferenceEquals(Me.cantidadUnidadesField, value) <> true) Then
                    Me.cantidadUnidadesField = value
                    Me.RaisePropertyChanged("cantidadUnidades")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property codigoProducto() As String
            Get
                Return Me.codigoProductoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.codigoProductoField, value) <> true) Then
                    Me.codigoProductoField = value
                    Me.RaisePropertyChanged("codigoProducto")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property descripcion() As String
            Get
                Return Me.descripcionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.descripcionField, value) <> true) Then
                    Me.descripcionField = value
                    Me.RaisePropertyChanged("descripcion")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property descuento() As String
            Get
                Return Me.descuentoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.descuentoField, value) <> true) Then
                    Me.descuentoField = value
                    Me.RaisePropertyChanged("descuento")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property detalleAdicionalNombre() As String
            Get
                Return Me.detalleAdicionalNombreField
            End Get
            Set
                If (Object.ReferenceEquals(Me.detalleAdicionalNombreField, value) <> true) Then
                    Me.detalleAdicionalNombreField = value
                    Me.RaisePropertyChanged("detalleAdicionalNombre")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property detalleAdicionalValor() As String
            Get
                Return Me.detalleAdicionalValorField
            End Get
            Set
                If (Object.ReferenceEquals(Me.detalleAdicionalValorField, value) <> true) Then
                    Me.detalleAdicionalValorField = value
                    Me.RaisePropertyChanged("detalleAdicionalValor")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Nothing is accepted and is written as a nil element. A message without this element
        ''' leaves it Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property impuestosDetalles() As JalvaFen.ServiceDemoAdjuntos.FacturaImpuestos()
            Get
                Return Me.impuestosDetallesField
            End Get
            Set
                ' Only replacing the whole array raises "impuestosDetalles"; writing an element
                ' through the returned array raises nothing.
                If (Object.ReferenceEquals(Me.impuestosDetallesField, value) <> true) Then
                    Me.impuestosDetallesField = value
                    Me.RaisePropertyChanged("impuestosDetalles")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property precioTotal() As String
            Get
                Return Me.precioTotalField
            End Get
            Set
                If (Object.ReferenceEquals(Me.precioTotalField, value) <> true) Then
                    Me.precioTotalField = value
                    Me.RaisePropertyChanged("precioTotal")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property precioTotalSinImpuestos() As String
            Get
                Return Me.precioTotalSinImpuestosField
            End Get
            Set
                If (Object.ReferenceEquals(Me.precioTotalSinImpuestosField, value) <> true) Then
                    Me.precioTotalSinImpuestosField = value
                    Me.RaisePropertyChanged("precioTotalSinImpuestos")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property precioVentaUnitario() As String
            Get
                Return Me.precioVentaUnitarioField
            End Get
            Set
                If (Object.ReferenceEquals(Me.precioVentaUnitarioField, value) <> true) Then
                    Me.precioVentaUnitarioField = value
                    Me.RaisePropertyChanged("precioVentaUnitario")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property seriales() As String
            Get
                Return Me.serialesField
            End Get
            Set
                If (Object.ReferenceEquals(Me.serialesField, value) <> true) Then
                    Me.serialesField = value
                    Me.RaisePropertyChanged("seriales")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property unidadMedida() As String
            Get
                Return Me.unidadMedidaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.unidadMedidaField, value) <> true) Then
                    Me.unidadMedidaField = value
                    Me.RaisePropertyChanged("unidadMedida")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Separate from the invoice's event, so a listener on FacturaGeneral is not told when a
        ''' field of a line changes.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Called after each line field is stored. A handler that throws leaves the new value in
        ''' place and surfaces the exception from the setter.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Copies the delegate before the test, so the call uses the handler list as it stood
            ' at this moment.
            Dim handler As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (handler) Is Nothing) Then
                handler(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
End Namespace
