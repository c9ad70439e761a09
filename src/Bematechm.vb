''' <summary>
''' Declares P/Invoke entry points into BEMAFI32.DLL for a fiscal printer and wraps them in routines
''' that read printer status, print fiscal invoices and credit notes, and print free-text reports.
''' The native calls share one contract: string arguments travel as VBByRefStr so the native side
''' can write into buffers the caller sized, and a status of 1 means success. A fiscal document runs
''' in a fixed order: BM_Papel, BM_AnularCupon, an open call, one VendeArticulo per grid row, then
''' IniciaCierreCupon, EfectuaFormaPagoDescripcionForma and FinalizarCierreCupon. A failure after
''' the open cancels the receipt and leaves the shared PFNerror flag set. Non-fiscal slips are built
''' as text in a StringBuilder, sent in one InformeGerencial call and closed with
''' CierraInformeGerencial. Status reads return their results through shared state such as Pfdate,
''' pftime, SerialMaquinaN, lAZz, NFacturaGeneral and NCreditoGeneral.
''' </summary>
Public Class Bematechm

#Region "Funciones Generales"
    ''' <summary>
    ''' Each declaration below has an empty body. The DllImport attribute binds it to the export
    ''' named in EntryPoint, and ExactSpelling makes the runtime look up only that exact name, with
    ''' no A or W suffix. CharSet.Ansi converts strings to single-byte text, and SetLastError lets a
    ''' caller read the native error code with Marshal.GetLastWin32Error after the call. The Integer
    ''' result is the library's status. Here the currency symbol goes in as a VBByRefStr, so the
    ''' native side gets a writable ANSI buffer and any change is copied back into the String.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL",
                                                       EntryPoint:="Bematech_FI_CambiaSimboloMoneda", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_CambiaSimboloMoneda(<System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                                           ByRef SimboloMoneda As String) As Integer
    End Function
    ''' <summary>
    ''' Mixes a VBByRefStr rate text with ICMS_ISS, an Integer passed by value, so only the rate
    ''' string can come back changed. The Integer status is the only other result.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL",
                                                       EntryPoint:="Bematech_FI_ProgramaAlicuota", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_ProgramaAlicuota(<System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                                        ByRef Alicuota As String,
                                                        ByVal ICMS_ISS As Integer) As Integer
    End Function
    ''' <summary>
    ''' Takes no arguments, so the Integer status is all the caller learns; compare it with 1 as the
    ''' wrappers in this class do.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL",
                                                       EntryPoint:="Bematech_FI_ProgramaHorarioDeVerano", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_ProgramaHorarioDeVerano() As Integer
    End Function
    ''' <summary>
    ''' The index travels by value as a 32-bit Integer and the department text as a writable ANSI
    ''' buffer. The same index-plus-text shape is used by Bematech_FI_CrearTotalizadorSinIcms below.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL",
                                                       EntryPoint:="Bematech_FI_CrearDepartamento", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_CrearDepartamento(ByVal Indice As Integer,
                                                         <System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                                         ByRef Departamento As String) As Integer
    End Function

    ''' <summary>
    ''' The index is by value and is never written back; only the totalizer string can come back
    ''' modified.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL",
                                                       EntryPoint:="Bematech_FI_CrearTotalizadorSinIcms", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_CrearTotalizadorSinIcms(ByVal Indice As Integer,
                                                               <System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                                               ByRef Totalizador As String) As Integer
    End Function
    ''' <summary>
    ''' An argumentless call whose only result is the status.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL",
                                                       EntryPoint:="Bematech_FI_ProgramaRedondeo", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_ProgramaRedondeo() As Integer
    End Function
    ''' <summary>
    ''' Same argumentless shape as Bematech_FI_ProgramaRedondeo; the two differ only in the entry
    ''' point they bind to.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL",
                                                       EntryPoint:="Bematech_FI_ProgramaTruncamiento", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_ProgramaTruncamiento() As Integer
    End Function
    ''' <summary>
    ''' The line count is a by-value Integer, so nothing is written back.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL",
                                                       EntryPoint:="Bematech_FI_LineasEntreCupones", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_LineasEntreCupones(ByVal Lineas As Integer) As Integer
    End Function
    ''' <summary>
    ''' Dots is a by-value Integer. As with Bematech_FI_LineasEntreCupones, a rejected value can
    ''' only show up in the returned status.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL",
                                                       EntryPoint:="Bematech_FI_EspacioEntreLineas", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_EspacioEntreLineas(ByVal Dots As Integer) As Integer
    End Function
    ''' <summary>
    ''' A by-value Integer setting. Nothing but the status comes back, so a refused value is visible
    ''' only there.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL",
                                                       EntryPoint:="Bematech_FI_FuerzaImpactoAgujas", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_FuerzaImpactoAgujas(ByVal FuerzaImpacto As Integer) As Integer
    End Function
#End Region

#Region "Funciones de Venta." 'Funciones para Facturar
    ''' <summary>
    ''' One of the two ways Bm_Legal starts a sale. It is used with an empty string when the
    ''' customer ID cii is empty, so RIF is then a zero-length buffer.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL",
                                                       EntryPoint:="Bematech_FI_AbreCupon", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_AbreCupon(<System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                                 ByRef RIF As String) As Integer
    End Function
    ''' <summary>
    ''' A two-string open with customer ID and name, both as writable ANSI buffers. The Ex form
    ''' below adds an address string.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL",
                                                       EntryPoint:="Bematech_FI_AbreComprobanteDeVenta", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_AbreComprobanteDeVenta(<System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                                              ByRef RIF As String,
                                                              <System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                                              ByRef Nombre As String) As Integer
    End Function

    ''' <summary>
    ''' Bm_Legal's open call when cii is set: cii goes as RIF, clinti as Nombre, and address plus
    ''' phone, joined by one space, as Direccion.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL",
                                                       EntryPoint:="Bematech_FI_AbreComprobanteDeVentaEx", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_AbreComprobanteDeVentaEx(<System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                                                ByRef RIF As String,
                                                                <System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                                                ByRef Nombre As String,
                                                                <System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                                                ByRef Direccion As String) As Integer
    End Function
    ''' <summary>
    ''' Ten writable strings in a fixed positional order. Bm_LegNotaCr passes, in order: the
    ''' customer name, the printer serial serialprt1, the customer ID, day, month and two-digit year
    ''' cut from FechaVence, a fixed hour "12", minute "00" and second "00", and nota1 as COO.
    ''' Because every value is a string, a swapped argument would still compile, so the order here
    ''' must be kept exactly.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL",
                                                       EntryPoint:="Bematech_FI_AbreNotaDeCredito", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_AbreNotaDeCredito(<System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                                         ByRef Nombre As String,
                                                         <System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                                         ByRef NumeroSerie As String,
                                                         <System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                                         ByRef RIF As String,
                                                         <System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                                         ByRef Dia As String,
                                                         <System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                                         ByRef Mes As String,
                                                         <System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                                         ByRef Ano As String,
                                                         <System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                                         ByRef Hora As String,
                                                         <System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                                         ByRef Minuto As String,
                                                         <System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                                         ByRef Secundo As String,
                                                         <System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                                         ByRef COO As String) As Integer
    End Function
    ''' <summary>
    ''' Same nine-argument layout as Bematech_FI_VendeArticulo, with CasasDecimales as the only
    ''' by-value argument, written on one long line.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL",
                                                       EntryPoint:="Bematech_FI_DevolucionArticulo", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_DevolucionArticulo(<System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                                          ByRef Codigo As String, <System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VBByRefStr)> ByRef Descripcion As String, <System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VBByRefStr)> ByRef Alicuota As String, <System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VBByRefStr)> ByRef TipoCantidad As String, <System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VBByRefStr)> ByRef Cantidad As String, ByVal CasasDecimales As Integer, <System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VBByRefStr)> ByRef ValorUnit As String, <System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VBByRefStr)> ByRef TipoDescuento As String, <System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VBByRefStr)> ByRef ValorDesc As String) As Integer
    End Function
    ''' <summary>
    ''' The item-sale call used for every grid row and for the service surcharge line. Argument
    ''' order is: code, description, rate text, quantity type, quantity, decimal places (by value),
    ''' unit price, discount type and discount value. The invoice routines send "I" plus the raw
    ''' quantity for UNI rows and "F" plus a three-decimal quantity otherwise. They always send 2
    ''' decimal places, "%" as discount type and "0000" as discount.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_VendeArticulo", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_VendeArticulo(
                            <System.Runtime.InteropServices.MarshalAsAttribute(
                                    System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                            ByRef Codigo As String,
                            <System.Runtime.InteropServices.MarshalAsAttribute(
                                    System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                            ByRef Descripcion As String,
                            <System.Runtime.InteropServices.MarshalAsAttribute(
                                    System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                            ByRef Alicuota As String,
                            <System.Runtime.InteropServices.MarshalAsAttribute(
                                    System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                            ByRef TipoCantidad As String,
                            <System.Runtime.InteropServices.MarshalAsAttribute(
                                    System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                            ByRef Cantidad As String,
                            ByVal CasasDecimales As Integer,
                            <System.Runtime.InteropServices.MarshalAsAttribute(
                                    System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                            ByRef ValorUnitario As String,
                            <System.Runtime.InteropServices.MarshalAsAttribute(
                                    System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                            ByRef TipoDescuento As String,
                            <System.Runtime.InteropServices.MarshalAsAttribute(
                                    System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                            ByRef Descuento As String) As Integer
    End Function
    ''' <summary>
    ''' Argumentless; only the status comes back.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_AnulaArticuloAnterior", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_AnulaArticuloAnterior() As Integer
    End Function
    ''' <summary>
    ''' The item number travels as text in a writable buffer, not as an Integer, so the caller
    ''' formats it.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_AnulaArticuloGenerico", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_AnulaArticuloGenerico(
                                <System.Runtime.InteropServices.MarshalAsAttribute(
                                        System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                ByRef NumeroArticulo As String) As Integer
    End Function
    ''' <summary>
    ''' The rollback step for the whole class. BM_AnularCupon wraps it, and the fiscal routines call
    ''' that wrapper before opening a document and after each failure once a document is open.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_AnulaCupon", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_AnulaCupon() As Integer
    End Function
    ''' <summary>
    ''' A two-string close taking a payment form and a message in a single call. The fiscal routines
    ''' here use the three-step IniciaCierreCupon, EfectuaFormaPagoDescripcionForma and
    ''' FinalizarCierreCupon sequence instead.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_CierraCuponReducido", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_CierraCuponReducido(
                                <System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                ByRef FormaPago As String,
                                <System.Runtime.InteropServices.MarshalAsAttribute(
                                        System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                ByRef Mensaje As String) As Integer
    End Function
    ''' <summary>
    ''' A single-call close with six writable strings: payment form, discount or increment kind, its
    ''' type, its value, the amount paid and a message.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_CierraCupon", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_CierraCupon(
                                <System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                ByRef FormaPago As String,
                                <System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                ByRef DescuentoIncremento As String,
                                <System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                ByRef TipoDescuentoIncremento As String,
                                <System.Runtime.InteropServices.MarshalAsAttribute(
                                        System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                ByRef ValorIncrementoDescuento As String,
                                <System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                ByRef ValorPago As String,
                                <System.Runtime.InteropServices.MarshalAsAttribute(
                                        System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                ByRef Mensaje As String) As Integer
    End Function
    ''' <summary>
    ''' Nine strings, including the department index and unit of measure as text. Unlike
    ''' VendeArticulo, it has no by-value decimal-places argument, so precision must be carried
    ''' inside the number texts.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL",
                                                       EntryPoint:="Bematech_FI_VendeArticuloDepartamento", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_VendeArticuloDepartamento(
                                                <System.Runtime.InteropServices.MarshalAsAttribute(
                                                    System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                                ByRef Codigo As String,
                                                <System.Runtime.InteropServices.MarshalAsAttribute(
                                                    System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                                ByRef Descripcion As String,
                                                <System.Runtime.InteropServices.MarshalAsAttribute(
                                                    System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                                ByRef Alicuota As String,
                                                <System.Runtime.InteropServices.MarshalAsAttribute(
                                                    System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                                ByRef ValorUnitario As String,
                                                <System.Runtime.InteropServices.MarshalAsAttribute(
                                                    System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                                ByRef Cantidad As String,
                                                <System.Runtime.InteropServices.MarshalAsAttribute(
                                                    System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                                ByRef Acrecimo As String,
                                                <System.Runtime.InteropServices.MarshalAsAttribute(
                                                    System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                                ByRef Descuento As String,
                                                <System.Runtime.InteropServices.MarshalAsAttribute(
                                                    System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                                ByRef IndiceDepartamento As String,
                                                <System.Runtime.InteropServices.MarshalAsAttribute(
                                                    System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                                ByRef UnidadMedida As String) As Integer
    End Function
    ''' <summary>
    ''' Takes a single writable description buffer.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL",
                                                       EntryPoint:="Bematech_FI_ExtenderDescripcionArticulo", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_ExtenderDescripcionArticulo(<System.Runtime.InteropServices.MarshalAsAttribute(
                                        System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef Descripcion As String) As Integer
    End Function
    ''' <summary>
    ''' Takes a single writable unit-of-measure buffer.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL",
                                                       EntryPoint:="Bematech_FI_UsaUnidadMedida", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_UsaUnidadMedida(<System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef UnidadMedida As String) As Integer
    End Function

    ''' <summary>
    ''' Takes three strings: source payment form, destination payment form and amount, all as text.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_RectificaFormasPago", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_RectificaFormasPago(<System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef FormaOrigen As String,
                                            <System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef FormaDestino As String,
                                            <System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef Valor As String) As Integer
    End Function
    ''' <summary>
    ''' First step of the close sequence. The fiscal routines send "D" as the kind, "%" as the type
    ''' and the discount percentage as text; for example prdes 5 formatted "00.00" gives "05.00".
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_IniciaCierreCupon", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_IniciaCierreCupon(<System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef IncrementoDescuento As String,
                                            <System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef TipoIncrementoDescuento As String,
                                            <System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef ValorIncrementoDescuento As String) As Integer
    End Function
    ''' <summary>
    ''' A two-string payment call with no description argument. The routines here use the
    ''' DescripcionForma variant below so they can add a due-date line.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_EfectuaFormaPago", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_EfectuaFormaPago(<System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef FormaPago As String,
                                            <System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef ValorFormaPago As String) As Integer
    End Function
    ''' <summary>
    ''' Second close step, taking the payment form name, the amount as text and an extra
    ''' description. Credit sales send "CREDITO   ", "0" and "Vence " plus the due date. Other sales
    ''' send the payment detail cut to 15 characters, the amount with two decimals and an empty
    ''' description.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL",
                                                       EntryPoint:="Bematech_FI_EfectuaFormaPagoDescripcionForma", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_EfectuaFormaPagoDescripcionForma(
                                        <System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef FormaPago As String,
                                        <System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef ValorFormaPago As String,
                                        <System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef DescripcionOpcional As String) As Integer
    End Function
    ''' <summary>
    ''' Last close step. The message buffer carries the footer text built in mymsg, whose pieces are
    ''' each cut to 38 characters.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_FinalizarCierreCupon", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_FinalizarCierreCupon(<System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                            ByRef Mensaje As String) As Integer
    End Function
#End Region

#Region "Reportes X -Z"
    ''' <summary>
    ''' Argumentless; BM_CierreX wraps it and maps any exception to False.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_LecturaX", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_LecturaX() As Integer
    End Function
    ''' <summary>
    ''' Argumentless, with the same shape as Bematech_FI_LecturaX.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_LecturaXSerial", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_LecturaXSerial() As Integer
    End Function
    ''' <summary>
    ''' Date and time are passed as writable buffers; BM_CierreZ sends two empty strings.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_ReduccionZ", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_ReduccionZ(<System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef Fecha As String,
                                            <System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef Hora As String) As Integer
    End Function
#End Region

#Region "Informe Gerencial"
    ''' <summary>
    ''' Takes an entire free-text report in one buffer. The routines embed vbCrLf line breaks and
    ''' send everything in a single call before closing it.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_InformeGerencial", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_InformeGerencial(<System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef cTexto As String) As Integer
    End Function
    ''' <summary>
    ''' Same one-buffer shape as Bematech_FI_InformeGerencial.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_InformeGerencialTEF", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_InformeGerencialTEF(<System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef cTexto As String) As Integer
    End Function
    ''' <summary>
    ''' Called right after every InformeGerencial in this class. Its status, not the
    ''' InformeGerencial one, is what the routines check.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_CierraInformeGerencial", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_CierraInformeGerencial() As Integer
    End Function
#End Region

#Region "Lecturas"
    ''' <summary>
    ''' Start and end dates as text. BM_ReportFechas passes its two arguments straight through
    ''' without reformatting.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL",
                                                       EntryPoint:="Bematech_FI_LecturaMemoriaFiscalFecha", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_LecturaMemoriaFiscalFecha(
                                        <System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef cFechaInicial As String,
                                        <System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef cFechaFinal As String) As Integer
    End Function
    ''' <summary>
    ''' Start and end reduction numbers as text. BM_Report_NuZeta passes its arguments through
    ''' unchanged.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL",
                                                       EntryPoint:="Bematech_FI_LecturaMemoriaFiscalReduccion", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_LecturaMemoriaFiscalReduccion(
                                            <System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                            ByRef cReduccionInicial As String,
                                            <System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                            ByRef cReduccionFinal As String) As Integer
    End Function

    ''' <summary>
    ''' Same two-date shape as Bematech_FI_LecturaMemoriaFiscalFecha, bound to a different export.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL",
                                                       EntryPoint:="Bematech_FI_LecturaMemoriaFiscalSerialFecha", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_LecturaMemoriaFiscalSerialFecha(
                                        <System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef cFechaInicial As String,
                                        <System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef cFechaFinal As String) As Integer
    End Function
    ''' <summary>
    ''' Same two-number shape as Bematech_FI_LecturaMemoriaFiscalReduccion, bound to a different
    ''' export.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL",
                                                       EntryPoint:="Bematech_FI_LecturaMemoriaFiscalSerialReduccion", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_LecturaMemoriaFiscalSerialReduccion(
                                        <System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef cReduccionInicial As String,
                                        <System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef cReduccionFinal As String) As Integer
    End Function
#End Region

#Region "No Fiscales VS Finanzas"
    ''' <summary>
    ''' Totalizer index, amount and payment form, all passed as text.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_RecebimientoNoFiscal", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_RecebimientoNoFiscal(<System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef IndiceTotalizador As String,
                                            <System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef Valor As String,
                                            <System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef FormaPago As String) As Integer
    End Function

    ''' <summary>
    ''' Payment form, amount and receipt number, all passed as writable text.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL",
                                                       EntryPoint:="Bematech_FI_AbreComprobanteNoFiscalVinculado", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_AbreComprobanteNoFiscalVinculado(
                                    <System.Runtime.InteropServices.MarshalAsAttribute(
                                        System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                    ByRef FormaPago As String,
                                    <System.Runtime.InteropServices.MarshalAsAttribute(
                                        System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                    ByRef Valor As String,
                                    <System.Runtime.InteropServices.MarshalAsAttribute(
                                        System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                    ByRef NumeroCupon As String) As Integer
    End Function

    ''' <summary>
    ''' A single text buffer, which may carry several lines.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL",
                                                       EntryPoint:="Bematech_FI_ImprimeComprobanteNoFiscalVinculado", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_ImprimeComprobanteNoFiscalVinculado(
                                        <System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef Texto As String) As Integer
    End Function
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL",
                                                       EntryPoint:="Bematech_FI_UsaComprobanteNoFiscalVinculadoTEF", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_UsaComprobanteNoFiscalVinculadoTEF(
                                        <System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef Texto As String) As Integer
    End Function
    ''' <summary>
    ''' An argumentless close; only the status comes back.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL",
                                                       EntryPoint:="Bematech_FI_CierraComprobanteNoFiscalVinculado", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_CierraComprobanteNoFiscalVinculado() As Integer
    End Function
    ''' <summary>
    ''' Takes the amount as text, so the caller chooses its formatting.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_Sangria", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_Sangria(<System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef Valor As String) As Integer
    End Function
    ''' <summary>
    ''' Amount and payment form as text, in that order.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_Provision", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_Provision(<System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef Valor As String,
                                        <System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef FormaPago As String) As Integer
    End Function
#End Region

#Region "Funciones de Estado. "
    '------------------------------------------------------------------
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_NumeroSerie", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_NumeroSerie(<System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef NumeroSerie As String) As Integer
    End Function
    ''' <summary>
    ''' For read calls like this one, pre-fill the string with spaces to the expected width, as the
    ''' wrappers do with Space(6), Space(10) and Space(15). The VBByRefStr marshaller sizes the
    ''' native buffer from the string's current length.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_SubTotal", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_SubTotal(<System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef SubTotal As String) As Integer
    End Function
    ''' <summary>
    ''' Takes a number buffer; size it with spaces before the call.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_NumeroCupon", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_NumeroCupon(<System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef NumeroCupon As String) As Integer
    End Function
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_VersionFirmware", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_VersionFirmware(<System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef VersionFirmware As String) As Integer
    End Function
    ''' <summary>
    ''' Two output buffers in one call; each must be sized before the call.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_CGC_IE", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_CGC_IE(<System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef CGC As String,
                                            <System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef IE As String) As Integer
    End Function
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_GranTotal", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_GranTotal(<System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef GranTotal As String) As Integer
    End Function
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_Cancelamientos", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_Cancelamientos(<System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef ValorCancelamientos As String) As Integer
    End Function
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_Descuentos", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_Descuentos(<System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef ValorDescuentos As String) As Integer
    End Function
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL",
                                                       EntryPoint:="Bematech_FI_NumeroOperacionesNoFiscales", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_NumeroOperacionesNoFiscales(<System.Runtime.InteropServices.MarshalAsAttribute(
                                                                                System.Runtime.InteropServices.
                                                                                    UnmanagedType.VBByRefStr)>
                                                                ByRef NumeroOperaciones As String) As Integer
    End Function
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_NumeroCuponesAnulados", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_NumeroCuponesAnulados(<System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef NumeroCancelamientos As String) As Integer
    End Function
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_NumeroIntervenciones", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_NumeroIntervenciones(<System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef NumeroIntervenciones As String) As Integer
    End Function
    ''' <summary>
    ''' BM_Zeta reads this into a six-character buffer and adds one to the value.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_NumeroReducciones", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_NumeroReducciones(<System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef NumeroReducciones As String) As Integer
    End Function
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL",
                                                       EntryPoint:="Bematech_FI_NumeroSustituicionesPropietario", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_NumeroSustituicionesPropietario(
                                                <System.Runtime.InteropServices.MarshalAsAttribute(
                                                    System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                                ByRef NumeroSustituiciones As String) As Integer
    End Function
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL",
                                                       EntryPoint:="Bematech_FI_UltimoArticuloVendido", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_UltimoArticuloVendido(<System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef NumeroArticulo As String) As Integer
    End Function
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_ClichePropietario", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_ClichePropietario(<System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef Cliche As String) As Integer
    End Function
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_NumeroCaja", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_NumeroCaja(<System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef NumeroCaja As String) As Integer
    End Function
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_NumeroTienda", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_NumeroTienda(<System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef NumeroTienda As String) As Integer
    End Function
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_SimboloMoneda", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_SimboloMoneda(<System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef SimboloMoneda As String) As Integer
    End Function
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_MinutosPrendida", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_MinutosPrendida(<System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef Minutos As String) As Integer
    End Function
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_MinutosImprimiendo", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_MinutosImprimiendo(<System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef Minutos As String) As Integer
    End Function
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_VerificaModoOperacion", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_VerificaModoOperacion(<System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef Modo As String) As Integer
    End Function
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL",
                                                       EntryPoint:="Bematech_FI_VerificaEpromConectada", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_VerificaEpromConectada(<System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef Flag As String) As Integer
    End Function
    ''' <summary>
    ''' Flag is a ByRef Integer, so the runtime passes a pointer to a 32-bit int and copies the
    ''' written value back. No string sizing is needed.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_FlagsFiscales", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_FlagsFiscales(ByRef Flag As Integer) As Integer
    End Function
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL",
                                                       EntryPoint:="Bematech_FI_ValorPagoUltimoCupon", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_ValorPagoUltimoCupon(<System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef ValorCupon As String) As Integer
    End Function
    ''' <summary>
    ''' BM_Fecha reads date and time into two six-character buffers, which BM_FechaPrinter later
    ''' slices two characters at a time.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_FechaHoraImpresora", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_FechaHoraImpresora(
                                        <System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef Fecha As String,
                                        <System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef Hora As String) As Integer
    End Function
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL",
                                                       EntryPoint:="Bematech_FI_ContadoresTotalizadoresNoFiscales", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_ContadoresTotalizadoresNoFiscales(
                                        <System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef Contadores As String) As Integer
    End Function
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL",
                                                       EntryPoint:="Bematech_FI_VerificaTotalizadoresNoFiscales", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_VerificaTotalizadoresNoFiscales(
                                        <System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef Totalizadores As String) As Integer
    End Function
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_FechaHoraReducion", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_FechaHoraReducion(<System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef Fecha As String,
                                            <System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef Hora As String) As Integer
    End Function
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_FechaMovimiento", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_FechaMovimiento(<System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef Fecha As String) As Integer
    End Function
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_VerificaTruncamiento", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_VerificaTruncamiento(<System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef Flag As String) As Integer
    End Function
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_Agregado", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_Agregado(<System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef ValorIncrementos As String) As Integer
    End Function
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL",
                                                       EntryPoint:="Bematech_FI_ContadorBilletePasaje", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_ContadorBilletePasaje(<System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef ContadorPasaje As String) As Integer
    End Function
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_VerificaAlicuotasIss", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_VerificaAlicuotasIss(<System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef AlicuotasIss As String) As Integer
    End Function
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_VerificaFormasPago", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_VerificaFormasPago(<System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef Formas As String) As Integer
    End Function
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL",
                                                       EntryPoint:="Bematech_FI_VerificaRecebimientoNoFiscal", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_VerificaRecebimientoNoFiscal(<System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef Recebimientos As String) As Integer
    End Function
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_VerificaDepartamentos", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_VerificaDepartamentos(<System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef Departamentos As String) As Integer
    End Function
    ''' <summary>
    ''' Unlike the other declarations, TipoImpresora is marshalled as AnsiBStr, a length-prefixed
    ''' ANSI BSTR. The native side therefore receives and returns a BSTR rather than writing into a
    ''' fixed character buffer.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL",
                                                       EntryPoint:="Bematech_FI_VerificaTipoImpresora", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_VerificaTipoImpresora(<System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.AnsiBStr)>
                                        ByRef TipoImpresora As String) As Integer
    End Function
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL",
                                                       EntryPoint:="Bematech_FI_VerificaTotalizadoresParciales", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_VerificaTotalizadoresParciales(
                                        <System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef cTotalizadores As String) As Integer
    End Function
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_RetornoAlicuotas", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_RetornoAlicuotas(<System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef cAliquotas As String) As Integer
    End Function
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL",
                                                       EntryPoint:="Bematech_FI_DatosUltimaReduccion", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_DatosUltimaReduccion(<System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef datosreduccion As String) As Integer
    End Function
    ''' <summary>
    ''' BM_Papel reads this into a ten-character buffer and blocks printing when the trimmed number
    ''' is 300 or more.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL",
                                                       EntryPoint:="Bematech_FI_MonitoramentoPapel", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_MonitoramentoPapel(<System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef Lineas As String) As Integer
    End Function
    ''' <summary>
    ''' The payment form goes in as text and the value comes back in the second buffer, which must
    ''' be sized first.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_ValorFormaPago", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_ValorFormaPago(<System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef FormaPago As String,
                                            <System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef Valor As String) As Integer
    End Function
    ''' <summary>
    ''' The totalizer name goes in and the value comes back, both as writable strings.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL",
                                                       EntryPoint:="Bematech_FI_ValorTotalizadorNoFiscal", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_ValorTotalizadorNoFiscal(
                                        <System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef Totalizador As String,
                                        <System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef Valor As String) As Integer
    End Function
    ''' <summary>
    ''' BM_Ndoc and BM_NNC read the last fiscal document number from this into a six-character
    ''' buffer.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL",
                                                       EntryPoint:="Bematech_FI_NumeroComprobanteFiscal", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_NumeroComprobanteFiscal(<System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef NumeroCupon As String) As Integer
    End Function
#End Region

#Region "Funciones de Puerta. Verificar en manual"
    '------------------------------------------------------------------------
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_Autenticacion", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_Autenticacion() As Integer
    End Function
    ''' <summary>
    ''' The characters to program are passed as a single text buffer.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL",
                                                       EntryPoint:="Bematech_FI_ProgramaCaracterAutenticacion", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_ProgramaCaracterAutenticacion(
                                        <System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef Parametros As String) As Integer
    End Function
    ''' <summary>
    ''' BM_RJ11 wraps this; Bm_Legal calls BM_RJ11 after a successful invoice.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_AccionaGaveta", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_AccionaGaveta() As Integer
    End Function
    ''' <summary>
    ''' EstadoGaveta is a ByRef Integer that the native side fills; the status is returned
    ''' separately.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_VerificaEstadoGaveta", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_VerificaEstadoGaveta(ByRef EstadoGaveta As Integer) As Integer
    End Function
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_ResetaImpresora", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_ResetaImpresora() As Integer
    End Function
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_AbrePuertaSerial", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_AbrePuertaSerial() As Integer
    End Function
    ''' <summary>
    ''' ACK, st1 and ST2 are three ByRef Integers filled by the native side; the function result is
    ''' a separate status.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_VerificaEstadoImpresora", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_VerificaEstadoImpresora(ByRef ACK As Integer,
                                                               ByRef st1 As Integer,
                                                               ByRef ST2 As Integer) As Integer
    End Function
    ''' <summary>
    ''' Same three ByRef Integer outputs as Bematech_FI_VerificaEstadoImpresora, bound to a
    ''' different export.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_RetornoImpresora", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_RetornoImpresora(ByRef ACK As Integer,
                                                        ByRef st1 As Integer,
                                                        ByRef ST2 As Integer) As Integer
    End Function
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_CierraPuertaSerial", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_CierraPuertaSerial() As Integer
    End Function
    ''' <summary>
    ''' Argumentless; only the status says anything.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL",
                                                       EntryPoint:="Bematech_FI_VerificaImpresoraPrendida", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_VerificaImpresoraPrendida() As Integer
    End Function
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL",
                                                       EntryPoint:="Bematech_FI_ImprimeConfiguracionesImpresora", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_ImprimeConfiguracionesImpresora() As Integer
    End Function
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL",
                                                       EntryPoint:="Bematech_FI_ImprimeDepartamentos", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_ImprimeDepartamentos() As Integer
    End Function
#End Region

#Region "Funciones Avanzadas. Verificar Manual"
    '-------------------------------------------------------------------
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_AperturaDelDia", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_AperturaDelDia(<System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef Valor As String,
                                            <System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef FormaPago As String) As Integer
    End Function
    ''' <summary>
    ''' Argumentless; only the status comes back.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_CierreDelDia", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_CierreDelDia() As Integer
    End Function
    ''' <summary>
    ''' Mixes six writable strings with four by-value Integers (Fechas, Cantidad, Vias, Firma). The
    ''' positional order must match the export exactly.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_ImpresionCarne", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_ImpresionCarne(
                                        <System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef Titulo As String,
                                        <System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef Percelas As String,
                                        ByVal Fechas As Integer,
                                        ByVal Cantidad As Integer,
                                        <System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef Texto As String,
                                        <System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef Cliente As String,
                                        <System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef RG_CPF As String,
                                        <System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef Cupon As String,
                                        ByVal Vias As Integer,
                                        ByVal Firma As Integer) As Integer
    End Function
    ''' <summary>
    ''' Puerta is a string and Modelo a by-value Integer. Peso, PrecioKilo and Total are writable
    ''' buffers, so size them before the call.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_InfoBalanza", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_InfoBalanza(<System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef Puerta As String, ByVal Modelo As Integer,
                                            <System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef Peso As String,
                                            <System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef PrecioKilo As String,
                                            <System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef Total As String) As Integer
    End Function
    ''' <summary>
    ''' Takes a version buffer; size it with spaces before the call.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_VersionDll", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_VersionDll(<System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef Version As String) As Integer
    End Function
    ''' <summary>
    ''' RETORNO receives text, so it needs a pre-sized buffer.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_LeerArchivoRetorno", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_LeerArchivoRetorno(<System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef RETORNO As String) As Integer
    End Function

    ''' <summary>
    ''' BM_Auditoria calls this with type "2", zero-padded six-digit start and end values, and "1"
    ''' in the last argument, which the declaration names cUsuario.
    ''' </summary>
    <System.Runtime.InteropServices.DllImportAttribute("BEMAFI32.DLL", EntryPoint:="Bematech_FI_ImpresionCintaDetalle", ExactSpelling:=True,
                                                       CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function Bematech_FI_ImpresionCintaDetalle(<System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef cTipo As String,
                                            <System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef cDadoInicial As String,
                                            <System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef cDadoFinal As String,
                                            <System.Runtime.InteropServices.MarshalAsAttribute(
                                            System.Runtime.InteropServices.UnmanagedType.VBByRefStr)>
                                        ByRef cUsuario As String) As Integer
    End Function
#End Region

#Region "rutinas de invocacion de comandos"

    ''' <summary>
    ''' Refreshes three pieces of shared printer state in a fixed order. BM_Fecha fills Pfdate and
    ''' pftime, BM_SerialPrinter fills SerialMaquinaN, and BM_Zeta sets lAZz to the next Z number. A
    ''' non-1 status in one step does not stop the next one. Only BM_Fecha lets exceptions escape,
    ''' since it has no Try block.
    ''' </summary>
    Friend Sub BM_FuncioneS()
        BM_Fecha()
        BM_SerialPrinter()
        BM_Zeta() ' //numero de cierre z
    End Sub

    ''' <summary>
    ''' Prints a detail-tape range and returns True only when the native status is 1. There is no
    ''' Try block, so a failure to load the library reaches the caller.
    ''' </summary>
    Friend Function BM_Auditoria(desde As String, hasta As String, eltipo As Short) As Boolean
        Dim mirt As Integer
        Dim orgin As Char
        Dim winTextMode As String, tbreakLine As String

        If eltipo = 1 Then
            orgin = "2"
        ElseIf eltipo = 2 Then
            orgin = "2"
        Else
            orgin = "2"
        End If

        ' Val reads leading digits and stops at the first non-digit, so "45" becomes "000045",
        ' "12ab" becomes "000012" and "abc" becomes "000000". The parameters are ByVal by default,
        ' so the caller's strings are not changed.
        desde = Format(Val(desde), "000000")
        hasta = Format(Val(hasta), "000000")
        ' The type argument is the single character in orgin converted to a string. tbreakLine
        ' supplies "1" for the fourth argument.
        winTextMode = CStr(orgin)
        tbreakLine = "1"
        mirt = Bematech_FI_ImpresionCintaDetalle(winTextMode,
                                                 desde,
                                                 hasta,
                                                 tbreakLine)

        If mirt = 1 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Performs the same three-step refresh as BM_FuncioneS, in the same order and with the same
    ''' failure behaviour.
    ''' </summary>
    Friend Sub BM_FuncioneN()
        BM_Fecha()
        BM_SerialPrinter()
        BM_Zeta() ' //numero de cierre z
    End Sub

    ''' <summary>
    ''' Reads the printer serial into a 15-character, space-filled buffer. On status 1 the buffer's
    ''' content after the call, untrimmed, replaces SerialMaquinaN; otherwise SerialMaquinaN is
    ''' emptied. An exception, such as the runtime failing to load BEMAFI32.DLL, lands in the empty
    ''' Catch and leaves SerialMaquinaN as it was.
    ''' </summary>
    Public Sub BM_SerialPrinter()
        ' The Integer status is narrowed into a Short. VB checks this conversion, so an
        ' out-of-range status would throw OverflowException, which the Catch below absorbs.
        Dim locreturn As Short
        Dim booloc As String
        booloc = Space(15)

        Try
            locreturn = Bematech_FI_NumeroSerie(booloc)
            If locreturn = 1 Then
                ' Setting Length to 0 empties the shared StringBuilder, so text from an earlier
                ' serial never mixes with the new one.
                SerialMaquinaN.Length = 0
                SerialMaquinaN.Append(booloc)
            Else
                SerialMaquinaN.Length = 0
            End If
        Catch exx As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reads the last fiscal document number into a six-character buffer. On status 1 it stores the
    ''' numeric value in both NFacturaGeneral and NControlft; for example "000123" becomes 123. On
    ''' failure NFacturaGeneral becomes 0 while NControlft keeps its previous value. An exception
    ''' leaves through the empty Catch, and the function then returns False, the Boolean default.
    ''' </summary>
    Public Function BM_Ndoc() As Boolean
        Dim retorno As Integer
        Dim mynro2 As String
        mynro2 = Space(6)

        Try
            retorno = Bematech_FI_NumeroComprobanteFiscal(mynro2)
            If retorno = 1 Then
                ' Val parses the padded digits; a non-digit character in the buffer ends the
                ' number early.
                NFacturaGeneral = Val(mynro2)
                NControlft = NFacturaGeneral
                Return True
            Else
                NFacturaGeneral = 0
                Return False
            End If
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Performs the same read as BM_Ndoc, but the number lands in NCreditoGeneral and NControlft.
    ''' Bm_LegNotaCr calls it after a credit note prints successfully.
    ''' </summary>
    Public Function BM_NNC() As Boolean
        Dim retorno As Integer
        Dim mynro2 As String
        mynro2 = Space(6)

        Try
            retorno = Bematech_FI_NumeroComprobanteFiscal(mynro2)
            If retorno = 1 Then
                NCreditoGeneral = Val(mynro2)
                NControlft = NCreditoGeneral
                Return True
            Else
                NCreditoGeneral = 0
                Return False
            End If
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Computes the number the next Z report will carry: the printer's reduction count plus one, so
    ''' "000041" gives lAZz = 42. A non-1 status sets lAZz to 0 and returns False. An exception
    ''' shows a message box and then returns the Boolean default, False.
    ''' </summary>
    Public Function BM_Zeta() As Boolean
        Dim retorno As Integer
        Dim mynro As String
        mynro = Space(6)

        Try
            retorno = Bematech_FI_NumeroReducciones(mynro)
            If retorno = 1 Then
                lAZz = Val(mynro) + 1
                Return True
            Else
                lAZz = 0
                Return False
            End If
        Catch ex As Exception
            MsgBox("Error al localizar el reporte Zeta", vbCritical, "Imposible find Z")
        End Try
    End Function

    ''' <summary>
    ''' Reads the printer's date and time into two six-character buffers. Pfdate and pftime are
    ''' replaced only on status 1, so after a failed read they still hold whatever the last
    ''' successful read left. There is no Try block, so an exception from the native call reaches
    ''' the caller.
    ''' </summary>
    Public Sub BM_Fecha()
        Dim mydate As String
        Dim mytime As String
        Dim myreturn As Integer
        ' Six characters each matches the two-digits-per-part layout that BM_FechaPrinter slices
        ' apart and compares.
        mydate = Space(6)
        mytime = Space(6)

        myreturn = Bematech_FI_FechaHoraImpresora(mydate, mytime)
        If myreturn = 1 Then
            Pfdate.Length = 0
            Pfdate.Append(mydate)

            pftime.Length = 0
            pftime.Append(mytime)
        End If
    End Sub

    ''' <summary>
    ''' Checks that the printer's date equals the program's date before invoicing. It rereads the
    ''' printer date through BM_Fecha, builds the program date from main.lblfecaja in ddMMyy form in
    ''' Hoyes, and compares the two strings exactly. Only an exact match returns True. Both mismatch
    ''' branches show a message and fall through to the end, where the function returns False by
    ''' default. Because BM_Fecha keeps the old Pfdate after a failed read, a previously read date
    ''' can be what gets compared.
    ''' </summary>
    Public Function BM_FechaPrinter() As Boolean
        Call BM_Fecha() 'Leria printer

        Hoyes.Length = 0
        ' The same label text goes through eformatTime and CDate three times to pull out day,
        ' month and two-digit year. The result is six characters, matching the printer's format. A
        ' label that CDate cannot parse throws InvalidCastException, which this function does not
        ' catch.
        Hoyes.Append(Format(CDate(eformatTime(main.lblfecaja.Text)), "dd") _
                     & Format(CDate(eformatTime(main.lblfecaja.Text)), "MM") _
                     & Format(CDate(eformatTime(main.lblfecaja.Text)), "yy"))

        AhoraEs.Length = 0
        ' AhoraEs records the PC's time of day as text; it plays no part in the comparison below.
        AhoraEs.Append(CStr(TimeOfDay()))

        ' Inserts slashes for display, so "ddmmyy" becomes "dd/mm/yy". An empty Pfdate makes Left
        ' and Mid return empty strings, leaving fechaprt as just "//".
        Dim fechaprt As String =
                Left(Pfdate.ToString, 2) & "/" & Mid(Pfdate.ToString, 3, 2) & "/" & Mid(Pfdate.ToString, 5, 2)


        If Not Pfdate.ToString = Hoyes.ToString Then
            ' Only an empty Pfdate produces a leading "//". This is how the code tells "printer
            ' did not answer" apart from "dates differ" when choosing the message.
            If Left(fechaprt, 2) = "//" Then
                MsgBox("¡No Existe comunicación Activa con la Impresora Fiscal!" & vbCrLf _
                       & "¡Verifique que este encendida y correctamente conectada!", vbCritical,
                       "Error de Comunicación")
            Else
                MsgBox("La Fecha de la Impresora fiscal no coincide con la fecha del programa" & vbCrLf _
                       & "Impresora fiscal: " & fechaprt & vbCrLf _
                       & "Fecha de Programa: " & (main.lblfecaja.Text) & vbCrLf _
                       & "Deben coincidir las fechas para facturar", vbCritical, "Error de Fecha")
            End If
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Sends the drawer command and returns True only for status 1. There is no Try block, so a
    ''' library load failure reaches the caller.
    ''' </summary>
    Friend Function BM_RJ11() As Boolean
        Dim mirt As Integer
        mirt = Bematech_FI_AccionaGaveta()

        If mirt = 1 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Passes a date range straight to the fiscal-memory read by date. The function is declared
    ''' without an As clause, so it returns an Object holding True or False. The ByVal parameters
    ''' mean anything the native side writes back stays in these locals.
    ''' </summary>
    Public Function BM_ReportFechas(ByVal fecha1 As String, ByVal fecha2 As String)
        Dim myreturn As Integer

        myreturn = Bematech_FI_LecturaMemoriaFiscalFecha(fecha1, fecha2)
        If myreturn = 1 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Works like BM_ReportFechas but for a range of reduction numbers. Despite the names fecha1
    ''' and fecha2, the values go to the reduction-number parameters.
    ''' </summary>
    Public Function BM_Report_NuZeta(ByVal fecha1 As String, ByVal fecha2 As String)
        Dim myreturn As Integer
        myreturn = Bematech_FI_LecturaMemoriaFiscalReduccion(fecha1, fecha2)

        If myreturn = 1 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Prints an X reading and returns True for status 1. Any exception, including a failure to
    ''' load the library, becomes False.
    ''' </summary>
    Public Function BM_CierreX() As Boolean
        Dim myreturn As Integer

        Try
            myreturn = Bematech_FI_LecturaX()
            If myreturn = 1 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Issues a Z reduction with empty date and time strings. An exception passes through the empty
    ''' Catch, so the function returns the Boolean default, False.
    ''' </summary>
    Public Function BM_CierreZ() As Boolean
        Dim myreturn As Integer
        Dim mydate, mytime As String

        Try
            mydate = ""
            mytime = ""

            myreturn = Bematech_FI_ReduccionZ(mydate, mytime)
            If myreturn = 1 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
        End Try
    End Function
#End Region

#Region "Impresion de facturas"

    ''' <summary>
    ''' Prints a fiscal invoice from a DataGridView of items and stops at the first failure. Grid
    ''' columns read are: 0 quantity, 1 code, 2 description, 3 unit price, 5 tax class (EXENTO,
    ''' IVA1, IVA2 or IVA3) and 6 unit kind. The routine checks the paper, cancels any open receipt,
    ''' and opens a receipt, with customer data when cii is non-empty. It then sells each row, adds
    ''' a service line when Tot_Recargo is positive, applies the percentage discount, registers one
    ''' payment and finishes with a footer. Success refreshes the invoice number and opens the
    ''' drawer.
    ''' </summary>
    Friend Function Bm_Legal(det_Pago As String,
                                 Obji As Object,
                                 MontoApagar As Double,
                                 prdes As Double,
                                 Tot_Desc As Double,
                                 prRec As Double,
                                 Tot_Recargo As Double,
                                 Cond_pago As Boolean,
                                 clinti As String,
                                 cii As String,
                                 diri As String,
                                 tili As String,
                                 FechaEmite As String,
                                 FechaVence As String,
                                 vendedor As String,
                                 Transporte As String,
                                 CajasBul As String,
                                 OtroLoco As String,
                                 Mipago1 As Double,
                                 ByVal mensajeNuevo As String,
                                 ByVal PedNum As String,
                                 ByVal nota1 As String,
                                 ByVal nota2 As String) As Boolean

        ' The item grid arrives as Object and is cast here, before the Try. A non-grid argument
        ' throws InvalidCastException to the caller before anything prints.
        Dim bardo = CType(Obji, DataGridView)
        Dim mymsg As New Text.StringBuilder
        Dim swerror = False
        Dim retorno As Integer
        Dim alicuota As String
        Dim xfila As Integer
        Dim prdeclass As Double
        Dim descString As String
        Dim desc2, desc3, desc4, desc5, desc6, desc7, desc8 As String
        Dim totfijo As Double

        ' PFNerror is shared state. It is reset here and left True on every failure path, so
        ' callers can inspect it after a False return.
        PFNerror = False

        Dim rtorloc As Boolean
        ' BM_Papel returns False both when the printer does not answer and when the paper value
        ' reaches 300. In the paper case the user sees BM_Papel's own message followed by the
        ' "printer does not respond" message below.
        rtorloc = BM_Papel()

        If (rtorloc = True) Then
            ' Cancels any receipt still open from an earlier, interrupted sale before a new one is
            ' opened. The result is not checked, so the sale proceeds whether or not anything was
            ' open.
            BM_AnularCupon()
            PFNerror = False
        Else
            PFNerror = True
        End If

        If PFNerror = True Then
            MsgBox("¡La impresora No responde!", MsgBoxStyle.Critical, "Error de Impresora")
            Return False
        End If

        swerror = False
        retorno = 0
        ' VB compares a String with Nothing as if Nothing were an empty string, so an empty cii
        ' also takes the plain-receipt path.
        If cii <> Nothing Then

            ' Address and phone are joined into the single Direccion argument with one space
            ' between them.
            descString = diri & " " & tili
            retorno = Bematech_FI_AbreComprobanteDeVentaEx(cii, clinti, descString)

        Else

            descString = ""
            retorno = Bematech_FI_AbreCupon(descString)

        End If

        ' A failed open returns without calling BM_AnularCupon, since nothing was opened, but
        ' PFNerror is still set.
        If retorno <> 1 Then
            PFNerror = True
            Return False
        End If
        Try
            For lrow As Integer = 0 To bardo.Rows.Count - 1

                ' Maps the tax class to rate text. IVA1 to IVA3 become the shared rates formatted
                ' "00.00", so Iva1 = 16 gives "16.00", using the current culture's decimal
                ' separator. EXENTO and any unrecognised class fall back to "II".
                If (bardo.Item(5, lrow).Value = "EXENTO") Then
                    alicuota = "II"
                ElseIf (bardo.Item(5, lrow).Value = "IVA1") Then
                    alicuota = Format(Iva1, "00.00")
                ElseIf (bardo.Item(5, lrow).Value = "IVA2") Then
                    alicuota = Format(Iva2, "00.00")
                ElseIf (bardo.Item(5, lrow).Value = "IVA3") Then
                    alicuota = Format(Iva3, "00.00")
                Else
                    alicuota = "II"
                End If

                ' Column 3 is taken as the unit price through implicit conversion. A non-numeric
                ' cell throws, and the Catch below turns that into a cancelled receipt.
                prdeclass = bardo.Item(3, lrow).Value
                totfijo = prdeclass * bardo.Item(0, lrow).Value
                retorno = 0

                ' Column 6 decides how the quantity is sent. UNI rows use type "I" and the cell's
                ' value in its default text form. Every other unit uses type "F" with three
                ' decimals, so 1.5 becomes "1.500". In both branches the code is cut to 13
                ' characters, the description to 29, and the price is formatted "0.00" (12.5
                ' becomes "12.50").
                Select Case UCase(bardo.Item(6, lrow).Value)
                    Case "UNI"
                        descString = Strings.Left(bardo.Item(1, lrow).Value, 13)
                        desc2 = Strings.Left(bardo.Item(2, lrow).Value, 29)
                        desc3 = "I"
                        desc4 = bardo.Item(0, lrow).Value
                        desc5 = Format(prdeclass, "0.00")
                        desc6 = "%"
                        desc7 = "0000"

                        retorno = Bematech_FI_VendeArticulo(descString, desc2, alicuota, desc3, desc4, 2, desc5, desc6,
                                                            desc7)

                    ' The desc variables are reused here in a different order than in the UNI
                    ' branch. The call still lines up positionally as code, description, rate,
                    ' quantity type, quantity, 2, price, "%" and "0000".
                    Case Else
                        desc2 = Strings.Left(bardo.Item(1, lrow).Value, 13)
                        desc3 = Strings.Left(bardo.Item(2, lrow).Value, 29)
                        desc4 = "F"
                        desc5 = Format(CDbl(bardo.Item(0, lrow).Value), "0.000")
                        desc6 = Format(prdeclass, "0.00")
                        desc7 = "%"
                        descString = "0000"
                        retorno = Bematech_FI_VendeArticulo(desc2, desc3, alicuota, desc4, desc5, 2, desc6, desc7,
                                                            descString)

                End Select
                ' The status is mapped to a message: 1 is success, -2 reports a bad parameter, -3
                ' an invalid tax rate, and any other value a generic item error. Every non-1 value
                ' sets PFNerror.
                If retorno = 1 Then
                    PFNerror = False
                ElseIf retorno = -2 Then
                    MsgBox("Existe un parametro incorrecto en la factura", MsgBoxStyle.Critical, "Datos incorrectos")
                    PFNerror = True
                ElseIf retorno = -3 Then
                    MsgBox("Error de valor en el campo IVA" & vbCrLf _
                           & "El IVA agregado a este producto no es valido", MsgBoxStyle.Critical,
                           "Error en valor de IVA")
                    PFNerror = True
                Else
                    MsgBox("Ha ocurrido un error al enviar el Item", MsgBoxStyle.Critical, "Error de validación")
                    PFNerror = True
                End If

                ' The first failing item ends the loop. The receipt is cancelled so no
                ' half-printed invoice stays open on the printer, and False is returned.
                If PFNerror = True Then
                    MsgBox("Ocurrió un Error Imprimiendo los Items, la Impresión será cancelada", vbCritical,
                           "Error en la impresión")
                    BM_AnularCupon()
                    PFNerror = True
                    Return False
                End If
            Next

            'SERVICIO ultimo nuevo rec.
            If Tot_Recargo > 0 Then
                Dim prr As String
                ' The surcharge percentage appears only inside the description; for example, prRec
                ' 10 gives "SERVICIO (10.00 %)". Tot_Recargo formatted "0.00" is the price of one
                ' service unit, so 25 becomes "25.00".
                prr = Format(CDbl(prRec), "00.00")

                If Not retorno = 1 Then
                    PFNerror = True
                End If

                'servicios separao
                retorno = 0

                ' The service charge is sold as its own item after the goods: code "Ser", rate
                ' "II", type "I", quantity "1" (the Integer 1 converted to text), two decimals and
                ' a "0000" percentage discount.
                descString = "Ser"
                desc2 = "SERVICIO (" & prr & " %)"
                desc3 = "II"
                desc4 = "I"
                desc5 = 1
                desc6 = Format(Tot_Recargo, "0.00")
                desc7 = "%"
                desc8 = "0000"

                retorno = Bematech_FI_VendeArticulo(descString, desc2, desc3, desc4, desc5, 2, desc6, desc7, desc8)

                ' Uses the same status-to-message mapping as the grid rows; a failure here also
                ' cancels the whole receipt.
                If retorno = 1 Then
                    PFNerror = False
                ElseIf retorno = -2 Then
                    MsgBox("Existe un parametro incorrecto en la factura", MsgBoxStyle.Critical, "Datos incorrectos")
                    PFNerror = True
                ElseIf retorno = -3 Then
                    MsgBox("Error de valor en el campo IVA" & vbCrLf _
                           & "El IVA agregado a este producto no es valido", MsgBoxStyle.Critical,
                           "Error en valor de IVA")
                    PFNerror = True
                Else
                    MsgBox("Ha ocurrido un error al enviar el Item", MsgBoxStyle.Critical, "Error de validación")
                    PFNerror = True
                End If

                If PFNerror = True Then
                    MsgBox("Ocurrió un Error Imprimiendo los Items, la Impresión será cancelada", vbCritical,
                           "Error en la impresión")
                    BM_AnularCupon()
                    PFNerror = True
                    Return False
                End If

            End If ' //nuevo rec.

            'LOS DESCUENTOS
            retorno = 0
            Dim prdesOk As String
            ' The discount step always runs, even when prdes is 0, which sends "00.00". Format
            ' follows the current culture: with a comma separator, 12.5 becomes "12,50" and the
            ' Replace turns it into "1250"; with a period it stays "12.50".
            prdesOk = Format(prdes, "00.00")

            descString = "D"
            desc2 = "%"
            desc3 = Replace(prdesOk, ",", "")
            ' Starts the three-call close that the payment call and FinalizarCierreCupon complete.
            ' Its failure cancels the receipt like every later step.
            retorno = Bematech_FI_IniciaCierreCupon(descString, desc2, desc3)

            If Not retorno = 1 Then
                PFNerror = True
            End If

            If PFNerror = True Then
                MsgBox("Ocurrió un Error al cerrar el documento", MsgBoxStyle.Critical, "Error en la impresión")
                BM_AnularCupon()
                PFNerror = True
                Return False
            End If

            '=========aqui el cierre de la factu================
            retorno = 0

            ' Credit sales register "CREDITO   " (padded to ten characters), an amount of "0" (the
            ' Integer 0 stored in a String) and "Vence " plus FechaVence as the description. Other
            ' sales send det_Pago cut to 15 characters and Mipago1 formatted "0.00", so 150
            ' becomes "150.00", with an empty description.
            If Cond_pago Then
                descString = "CREDITO   "
                desc2 = 0
                desc3 = "Vence " & FechaVence
                retorno = Bematech_FI_EfectuaFormaPagoDescripcionForma(descString, desc2, desc3)
            Else
                descString = Strings.Left(det_Pago, 15)
                desc3 = Format(Mipago1, "0.00")
                desc4 = ""
                retorno = Bematech_FI_EfectuaFormaPagoDescripcionForma(descString, desc3, desc4)
            End If
            If Not retorno = 1 Then
                PFNerror = True
            End If

            If PFNerror = True Then
                ' The failing status goes into the message box title, for example "Error # -2", so
                ' the code is visible to the user.
                Dim tumama As String = "Error # " & retorno
                MsgBox("Ocurrió un Error al cerrar el documento", MsgBoxStyle.Critical, tumama)
                BM_AnularCupon()
                PFNerror = True
                Return False
            End If

            '=========aqui finaliza la factura==========
            mymsg.Length = 0

            ' The first footer piece joins mensajeNuevo and PedNum with two spaces and cuts the
            ' result to 38 characters. It is skipped when mensajeNuevo is empty or Nothing.
            If Not mensajeNuevo = Nothing Then mymsg.Append(Strings.Left(mensajeNuevo & "  " & PedNum, 38)) 'appen1

            ' FisMsgDynamic longer than two characters adds up to two 38-character chunks:
            ' characters 1 to 38, and 39 to 76 when it is longer than 38. A 50-character text adds
            ' 38 and then 12 characters, with no separator between the pieces.
            If FisMsgDynamic.Length > 2 Then
                mymsg.Append(Strings.Left(FisMsgDynamic.ToString, 38)) ' as detpago
                If FisMsgDynamic.Length > 38 Then
                    mymsg.Append(Mid(FisMsgDynamic.ToString, 39, 38))  ' as detpago
                End If
            End If


            retorno = 0
            descString = mymsg.ToString
            ' mymsg may be empty, in which case an empty footer is sent.
            retorno = Bematech_FI_FinalizarCierreCupon(descString)

            If Not retorno = 1 Then
                PFNerror = True
            End If

            If PFNerror = True Then
                Dim tumama As String = "Error # " & retorno
                MsgBox("Ocurrió un Error al Finalizar el documento", MsgBoxStyle.Critical, tumama)
                BM_AnularCupon()
                PFNerror = True
                Return False
            End If

            If Not PFNerror = True Then
                '=========aqui finaliza la venta

                BM_Ndoc()
                ' After printing, BM_Ndoc stores the new invoice number and the drawer is opened.
                ' Neither result changes the True returned.
                BM_RJ11()
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ' Any exception, for example from a grid cell conversion, shows its message, cancels
            ' the receipt and returns False.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Impresora Fiscal")
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical,
                   "Error al facturar")
            BM_AnularCupon()
            PFNerror = True
            Return False
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Checks the paper before a document starts. The monitor value is read into a ten-character
    ''' buffer. An empty value returns True, a numeric value of 300 or more shows a paper message
    ''' and returns False, and smaller numbers return True. A non-numeric value leaves siint at 0,
    ''' so it passes too. A non-1 status returns False, which callers treat as the printer not
    ''' answering.
    ''' </summary>
    Private Function BM_Papel() As Boolean
        Dim retorno As Integer
        Dim sistring As String
        Dim siint As Integer

        sistring = Space(10)

        retorno = Bematech_FI_MonitoramentoPapel(sistring)
        If retorno = 1 Then
            If Not Trim(sistring) = Nothing Then
                ' IsNumeric guards the implicit String-to-Integer conversion. For example, " 350 "
                ' trims to "350", becomes 350 and fails the check, while "12a" is skipped and
                ' passes.
                If IsNumeric(Trim(sistring)) Then siint = Trim(sistring)

                If siint >= 300 Then
                    'papel por acabarse
                    MsgBox("No hay suficiente papel, por favor reemplaze el papel para continuar")
                    Return False
                Else
                    Return True
                End If
            Else
                Return True
            End If
        Else
            'No responde impresora
            Return False
        End If
    End Function

    ''' <summary>
    ''' Cancels the current receipt and returns True only for status 1. An exception ends in the
    ''' empty Catch and yields the default False. Every caller in this class ignores the result.
    ''' </summary>
    Friend Function BM_AnularCupon() As Boolean
        Dim myret As Integer

        Try
            myret = Bematech_FI_AnulaCupon()
            If myret = 1 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
        End Try
    End Function

#End Region


#Region "Nota de credito"


    ''' <summary>
    ''' Prints a credit note with the same paper check, pre-cancel, item loop, service line,
    ''' discount and payment steps as Bm_Legal. Only the open call, the footer and the follow-up
    ''' differ. The note is opened with the customer name, the printer serial serialprt1, the
    ''' customer ID, day, month and year cut from FechaVence, a fixed time of 12:00:00, and nota1.
    ''' The footer holds only mensajeNuevo and PedNum. Success calls BM_NNC and does not open the
    ''' drawer.
    ''' </summary>
    Friend Function Bm_LegNotaCr(det_Pago As String,
                                     Obji As Object,
                                     MontoApagar As Double,
                                     prdes As Double,
                                     Tot_Desc As Double,
                                     prRec As Double,
                                     Tot_Recargo As Double,
                                     Cond_pago As Boolean,
                                     clinti As String,
                                     cii As String,
                                     diri As String,
                                     tili As String,
                                     FechaEmite As String,
                                     FechaVence As String,
                                     vendedor As String,
                                     Transporte As String,
                                     CajasBul As String,
                                     OtroLoco As String,
                                     Mipago1 As Double,
                                     ByVal mensajeNuevo As String,
                                     ByVal PedNum As String,
                                     ByVal nota1 As String,
                                     ByVal nota2 As String,
                                     ByVal serialprt1 As String) As Boolean

        ' As in Bm_Legal, the cast sits outside the Try, so a wrong object type reaches the
        ' caller.
        Dim bardo = CType(Obji, DataGridView)
        Dim mymsg As New Text.StringBuilder
        Dim swerror = False
        Dim retorno As Integer
        Dim alicuota As String
        Dim xfila As Integer
        Dim prdeclass As Double
        Dim descString As String
        Dim totfijo As Double

        PFNerror = False

        Dim rtorloc As Boolean
        rtorloc = BM_Papel()

        If (rtorloc = True) Then
            BM_AnularCupon()
            PFNerror = False
        Else
            PFNerror = True
        End If

        If PFNerror = True Then
            MsgBox("¡La impresora No responde!", MsgBoxStyle.Critical, "Error de Impresora")
            Return False
        End If

        swerror = False
        retorno = 0

        ' FechaVence is sliced by position, assuming a two-digit day and month separated by single
        ' characters. Characters 1 and 2 become the day, 4 and 5 the month, and the last two
        ' characters of the trimmed text the year. A text starting "5/3/" shifts the slices,
        ' giving day "5/" and a month beginning with "/".
        Dim desc1 As String = Strings.Left(FechaVence.ToString, 2)
        Dim desc2 As String = Mid(FechaVence.ToString, 4, 2)
        Dim desc3 As String = Strings.Right(Trim(FechaVence.ToString), 2)
        ' desc4 to desc6 supply a fixed hour "12", minute "00" and second "00".
        Dim desc4 As String = "12"
        Dim desc5 As String = "00"
        Dim desc6 As String = "00"
        Dim desc7 As String
        Dim desc8 As String
        ' nota1 fills the COO argument. The order must follow the declaration exactly because
        ' every value is a positional string.
        retorno = Bematech_FI_AbreNotaDeCredito(clinti, serialprt1, cii, desc1, desc2, desc3, desc4, desc5, desc6, nota1)

        If retorno <> 1 Then
            PFNerror = True
            Return False
        End If

        Try

            ' Rows are mapped exactly as in Bm_Legal: same columns, same rate rules and the same
            ' split between UNI and other units.
            For lrow As Integer = 0 To bardo.Rows.Count - 1
                If (bardo.Item(5, lrow).Value = "EXENTO") Then
                    alicuota = "II"
                ElseIf (bardo.Item(5, lrow).Value = "IVA1") Then
                    alicuota = Format(Iva1, "00.00")
                ElseIf (bardo.Item(5, lrow).Value = "IVA2") Then
                    alicuota = Format(Iva2, "00.00")
                ElseIf (bardo.Item(5, lrow).Value = "IVA3") Then
                    alicuota = Format(Iva3, "00.00")
                Else
                    alicuota = "II"
                End If

                prdeclass = bardo.Item(3, lrow).Value
                totfijo = prdeclass * bardo.Item(0, lrow).Value

                retorno = 0

                Select Case UCase(bardo.Item(6, lrow).Value)
                    Case "UNI"
                        ' The desc variables are reused with new meanings, overwriting the date
                        ' parts already sent. The call below lists them in the order the
                        ' declaration expects.
                        desc5 = Strings.Left(bardo.Item(1, lrow).Value, 13)
                        desc4 = Strings.Left(bardo.Item(2, lrow).Value, 29)
                        desc3 = "I"
                        desc2 = bardo.Item(0, lrow).Value
                        desc1 = Format(prdeclass, "0.00")
                        desc6 = "%"
                        desc7 = "0000"

                        retorno = Bematech_FI_VendeArticulo(desc5, desc4, alicuota, desc3, desc2, 2, desc1, desc6, desc7)

                    Case Else
                        desc7 = Strings.Left(bardo.Item(1, lrow).Value, 13)
                        desc6 = Strings.Left(bardo.Item(2, lrow).Value, 29)
                        desc5 = "F"
                        desc4 = Format(CDbl(bardo.Item(0, lrow).Value), "0.000")
                        desc3 = Format(prdeclass, "0.00")
                        desc2 = "%"
                        desc1 = "0000"
                        retorno = Bematech_FI_VendeArticulo(desc7, desc6, alicuota, desc5, desc4, 2, desc3, desc2, desc1)

                End Select
                If retorno = 1 Then
                    PFNerror = False
                ElseIf retorno = -2 Then
                    MsgBox("Existe un parametro incorrecto en la factura", MsgBoxStyle.Critical, "Datos incorrectos")
                    PFNerror = True
                ElseIf retorno = -3 Then
                    MsgBox("Error de valor en el campo IVA" & vbCrLf _
                           & "El IVA agregado a este producto no es valido", MsgBoxStyle.Critical,
                           "Error en valor de IVA")
                    PFNerror = True
                Else
                    MsgBox("Ha ocurrido un error al enviar el Item", MsgBoxStyle.Critical, "Error de validación")
                    PFNerror = True
                End If

                If PFNerror = True Then
                    MsgBox("Ocurrió un Error Imprimiendo los Items, la Impresión será cancelada", vbCritical,
                           "Error en la impresión")
                    BM_AnularCupon()
                    PFNerror = True
                    Return False
                End If

            Next

            'SERVICIO ultimo nuevo rec.
            If Tot_Recargo > 0 Then
                Dim prr As String
                prr = Format(CDbl(prRec), "00.00")

                If Not retorno = 1 Then
                    PFNerror = True
                End If

                'servicios separao
                retorno = 0
                ' The service line is the same as in Bm_Legal: code "Ser", rate "II" and one unit
                ' priced at Tot_Recargo.
                desc7 = "Ser"
                desc6 = "SERVICIO (" & prr & " %)"
                desc5 = "II"
                desc4 = "I"
                desc3 = 1
                desc2 = Format(Tot_Recargo, "0.00")
                desc1 = "%"
                desc8 = "0000"

                retorno = Bematech_FI_VendeArticulo(desc7, desc6, desc5, desc4, desc3, 2, desc2, desc1, desc8)

                If retorno = 1 Then
                    PFNerror = False
                ElseIf retorno = -2 Then
                    MsgBox("Existe un parametro incorrecto en la factura", MsgBoxStyle.Critical, "Datos incorrectos")
                    PFNerror = True
                ElseIf retorno = -3 Then
                    MsgBox("Error de valor en el campo IVA" & vbCrLf _
                           & "El IVA agregado a este producto no es valido", MsgBoxStyle.Critical,
                           "Error en valor de IVA")
                    PFNerror = True
                Else
                    MsgBox("Ha ocurrido un error al enviar el Item", MsgBoxStyle.Critical, "Error de validación")
                    PFNerror = True
                End If

                If PFNerror = True Then
                    MsgBox("Ocurrió un Error Imprimiendo los Items, la Impresión será cancelada", vbCritical,
                           "Error en la impresión")
                    BM_AnularCupon()
                    PFNerror = True
                    Return False
                End If

            End If ' //nuevo rec.

            'LOS DESCUENTOS
            retorno = 0
            Dim prdesOK As String
            prdesOK = Format(prdes, "00.00")

            desc7 = "D"
            desc2 = "%"
            ' Sends the same culture-dependent percentage text as Bm_Legal, now held in desc5.
            desc5 = Replace(prdesOK, ",", "")
            retorno = Bematech_FI_IniciaCierreCupon(desc7, desc2, desc5)

            If Not retorno = 1 Then
                PFNerror = True
            End If

            If PFNerror = True Then
                MsgBox("Ocurrió un Error al cerrar el documento", MsgBoxStyle.Critical, "Error en la impresión")
                BM_AnularCupon()
                PFNerror = True
                Return False
            End If

            '=========aqui el cierre de la factu================
            retorno = 0

            ' Follows the same payment rules as Bm_Legal; desc2 receives the Integer 0 as "0" for
            ' credit.
            If Cond_pago Then
                desc7 = "CREDITO   "
                desc2 = 0
                desc5 = "Vence " & FechaVence
                retorno = Bematech_FI_EfectuaFormaPagoDescripcionForma(desc7, desc2, desc5)
            Else
                desc7 = Strings.Left(det_Pago, 15)
                desc2 = Format(Mipago1, "0.00")
                desc5 = ""
                retorno = Bematech_FI_EfectuaFormaPagoDescripcionForma(desc7, desc2, desc5)
            End If

            If Not retorno = 1 Then
                PFNerror = True
            End If

            If PFNerror = True Then
                Dim tumama As String = "Error # " & retorno
                MsgBox("Ocurrió un Error al cerrar el documento", MsgBoxStyle.Critical, tumama)
                BM_AnularCupon()
                PFNerror = True
                Return False
            End If
            '=========aqui finaliza la factura==========

            mymsg.Length = 0
            ' Unlike Bm_Legal, no FisMsgDynamic text is added to the credit-note footer.
            If Not mensajeNuevo = Nothing Then mymsg.Append(Strings.Left(mensajeNuevo & "  " & PedNum, 38)) 'appen1a

            retorno = 0
            desc7 = mymsg.ToString
            retorno = Bematech_FI_FinalizarCierreCupon(desc7)

            If Not retorno = 1 Then
                PFNerror = True
            End If

            If PFNerror = True Then
                Dim tumama As String = "Error # " & retorno
                MsgBox("Ocurrió un Error al Finalizar el documento", MsgBoxStyle.Critical, tumama)
                BM_AnularCupon()
                PFNerror = True
                Return False
            End If

            '=========aqui finaliza la venta
            If Not PFNerror = True Then

                ' BM_NNC records the credit-note number in NCreditoGeneral and NControlft. The
                ' drawer is not opened here.
                BM_NNC()
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Impresora Fiscal")
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical,
                   "Error al facturar")
            BM_AnularCupon()
            PFNerror = True
            Return False
        Finally
        End Try
    End Function

#End Region

#Region "Copia y rep1"


    ''' <summary>
    ''' Prints a non-fiscal copy of an invoice, credit note or debit note as one InformeGerencial
    ''' text, laid out for lines of isizes characters. The text has a customer header, the document
    ''' kind chosen by itipo (0 invoice, 1 credit note, anything else debit note), one or two lines
    ''' per grid row, totals with tax bases and taxes, and a payment label. Any exception returns
    ''' False; otherwise the result comes from CierraInformeGerencial.
    ''' </summary>
    Friend Function BM_CopiaFull(nrft As Integer, det_Pago As String,
                            Obji As Object,
                            SubTotal As Double,
                            MontoApagar As Double,
                            prdes As Double,
                            Tot_Desc As Double,
                            prRec As Double,
                            Tot_Recargo As Double,
                            TporOtrIva As Double,
                            Tot_imp4 As Double,
                            Cond_pago As Boolean,
                            clinti As String,
                            cii As String,
                            diri As String,
                            tili As String,
                            FechaEmite As String,
                            FechaVence As String,
                            vendedor As String,
                            Transporte As String,
                            CajasBul As String,
                            OtroLoco As String,
                            Mipago As Double,
                            ByVal mensajeNuevo As String,
                        ByVal PedNum As Integer,
                        ByVal b1 As Double,
                        ByVal b2 As Double,
                        ByVal b3 As Double,
                        ByVal be As Double,
                        ByVal i1 As Double,
                        ByVal i2 As Double,
                        ByVal i3 As Double,
                        ByVal isizes As Short,
                            ByVal itipo As Short,
                        ByVal nota1 As String,
                        ByVal nota2 As String,
                        ByVal serialprt1 As String) As Boolean

        ' As in the fiscal routines, the cast sits before the Try, so a non-grid argument throws
        ' to the caller.
        Dim bcopi = CType(Obji, DataGridView)
        Dim mymsg As New Text.StringBuilder
        Dim prdeclass As Double
        Dim totfijo As Double
        Try
            'FACTURACION
            Dim fila1 As String
            Dim fila2 As String
            Dim fila3 As String
            Dim estado As String = ""
            mymsg.Length = 0

            ' "CLIENTE: " is nine characters, so the name is cut to isizes-9 to keep the line at
            ' isizes; at isizes 40, 31 characters are kept.
            If Not clinti = Nothing Then
                mymsg.Append("CLIENTE: " & Left(clinti, (isizes - 9)) & vbCrLf)
            End If

            ' A longer name gets a second, uppercased line starting at character isizes-8 and at
            ' most isizes long; at isizes 40 that is characters 32 to 71.
            If (Not clinti = Nothing) AndAlso (clinti.Length > (isizes - 9)) Then
                mymsg.Append(Mid(UCase(clinti), (isizes - 9) + 1, isizes) & vbCrLf)
            End If

            If Not cii = Nothing Then
                ' The line holds the IDpais label, a colon, a space and cii, cut to isizes.
                mymsg.Append(Left(IDpais.ToString & ": " & cii, isizes) & vbCrLf)
            End If

            If Not diri = Nothing Then
                mymsg.Append(Strings.Left(diri, isizes) & vbCrLf)
            End If

            ' The address wraps once: characters isizes+1 to 2×isizes go on a second line, and
            ' anything beyond is not printed.
            If (Not diri = Nothing) AndAlso (diri.Length > isizes) Then
                mymsg.Append(Strings.Mid(diri, isizes + 1, isizes) & vbCrLf)
            End If

            If Not tili = Nothing Then
                mymsg.Append(Strings.Left("Tlf: " & tili, isizes) & vbCrLf)
            End If

            fila1 = ""
            ' The order line is cut to 19 characters plus two spaces (21), leaving isizes-21 for
            ' "Vend: " and the seller; at isizes 40 that is 19 characters. vendedor.Length is read
            ' directly, so a Nothing seller throws, and the copy returns False.
            fila1 = Left((mensajeNuevo & " " & PedNum), 19) & "  "
            If vendedor.Length > 2 Then
                fila1 = fila1 & Left("Vend: " & vendedor, isizes - 21)
            End If
            mymsg.Append(fila1 & vbCrLf)

            ' The line continuation makes If and Else one logical line. Credit sales print the due
            ' date cut to isizes; other sales print "VENTA DE CONTADO".
            If Cond_pago Then mymsg.Append(Left("VENTA A CREDITO, Vence: " & FechaVence, isizes) & vbCrLf) _
                Else mymsg.Append("VENTA DE CONTADO" & vbCrLf)

            If itipo = 0 Then
                ' Right-aligns the number: "FACTURA: " (9 characters) plus isizes-17 spaces plus
                ' an 8-digit number adds up to isizes. At isizes 40, nrft 123 prints as 23 spaces
                ' followed by "00000123".
                mymsg.Append("FACTURA: " & (Space(isizes - 17)) & (Format(nrft, "00000000")) & vbCrLf)
                mymsg.Append("FECHA: " & FechaEmite & vbCrLf)

            ElseIf itipo = 1 Then
                ' "NOTA DE CREDITO " is 16 characters, so 16 plus (isizes-24) spaces plus 8 digits
                ' again adds up to isizes.
                mymsg.Append("NOTA DE CREDITO " & (Space(isizes - 24)) & (Format(nrft, "00000000")) & vbCrLf)
                mymsg.Append("FECHA: " & FechaEmite & vbCrLf)

                ' Paper wider than 77 columns fits the affected invoice, its date and the printer
                ' serial on one line; narrower widths split them over three lines.
                If isizes > 77 Then
                    mymsg.Append(Left("FACT. AFECT: " & nota1 & " DE FECHA: " & nota2 & " SERIAL IMPR: " &
                                      serialprt1,
                                      isizes) & vbCrLf)
                Else
                    mymsg.Append(Left("FACTURA AFECTADA: " & nota1, isizes) & vbCrLf)
                    mymsg.Append(Left("DE FECHA: " & nota2, isizes) & vbCrLf)
                    mymsg.Append(Left("SERIAL IMPRESORA: " & serialprt1, isizes) & vbCrLf)
                End If

            Else

                ' Any itipo other than 0 or 1 prints as a debit note, with the same
                ' affected-invoice block as the credit note.
                mymsg.Append("NOTA DE DEBITO: " & (Space(isizes - 24)) & (Format(nrft, "00000000")) & vbCrLf)
                mymsg.Append("FECHA: " & FechaEmite & vbCrLf)

                If isizes > 77 Then
                    mymsg.Append(Left("FACT. AFECT: " & nota1 & " DE FECHA: " & nota2 & " SERIAL IMPR: " &
                                      serialprt1,
                                      isizes) & vbCrLf)
                Else
                    mymsg.Append(Left("FACTURA AFECTADA: " & nota1, isizes) & vbCrLf)
                    mymsg.Append(Left("DE FECHA: " & nota2, isizes) & vbCrLf)
                    mymsg.Append(Left("SERIAL IMPRESORA: " & serialprt1, isizes) & vbCrLf)
                End If

            End If

            ' StrDup draws a full-width rule of isizes dashes.
            mymsg.Append(StrDup(isizes, "-") & vbCrLf)

            For lrow As Integer = 0 To bcopi.Rows.Count - 1

                ' Only exempt versus not-exempt reaches the printed tag. estado holds "(E)" or the
                ' rate with a percent sign, and tipeStatus becomes "(E)" for exempt rows and "(G)"
                ' for all others.
                If (bcopi.Item(5, lrow).Value = "EXENTO") Then
                    estado = "(E)"
                ElseIf (bcopi.Item(5, lrow).Value = "IVA1") Then
                    estado = Iva1 & "%"
                ElseIf (bcopi.Item(5, lrow).Value = "IVA2") Then
                    estado = Iva2 & "%"
                ElseIf (bcopi.Item(5, lrow).Value = "IVA3") Then
                    estado = Iva3 & "%"
                Else
                    estado = "(E)"
                End If

                ' CDbl throws on non-numeric price text; the Catch turns that into False.
                prdeclass = CDbl(bcopi.Item(3, lrow).Value)
                totfijo = prdeclass * bcopi.Item(0, lrow).Value

                fila2 = bcopi.Item(2, lrow).Value

                ' When Fis1 is set, the product code and a dash are put in front of the
                ' description.
                If Fis1 Then fila2 = bcopi.Item(1, lrow).Value.ToString & "-" & bcopi.Item(2, lrow).Value

                Dim tipeStatus As String = "(G)"
                If estado = "(E)" Then tipeStatus = "(E)"

                ' Rows with a quantity of 0 or less print only the description, with no amounts.
                If CDbl(bcopi.Item(0, lrow).Value) <= 0 Then
                    mymsg.Append(Left(fila2, isizes) & vbCrLf)
                Else
                    ' The wide layout is 80 characters: quantity right-aligned in 9, description
                    ' padded or cut to 38, the tag, then unit price and line total each
                    ' right-aligned in 13, with single spaces between fields.
                    If isizes > 77 Then


                        mymsg.Append(
                            Right(Space(9) & Math.Round(CDbl(bcopi.Item(0, lrow).Value), 3), 9) & " " &
                            Left(fila2.ToUpper & Space(38), 38) & " " &
                            tipeStatus & " " & Right(Space(13) & Format(prdeclass, "#,##0.00"), 13) & " " &
                            Right(Space(13) & Format(totfijo, "#,##0.00"), 13) &
                            vbCrLf)


                    ElseIf CDbl(bcopi.Item(0, lrow).Value) = 1 Then

                        ' Single-unit rows on narrow paper use one line: description padded to
                        ' isizes-23, the tag, and the column 4 amount with the currency symbol
                        ' right-aligned in 17. Together that is isizes-1 characters.
                        mymsg.Append(Left(fila2 & Space(isizes), isizes - 23) & " " &
                                tipeStatus & " " & Right(Space(17) & Mone.ToString & Format(CDbl(bcopi.Item(4, lrow).Value), "#,##0.00"), 17) & vbCrLf)
                    Else

                        ' Other quantities take two lines. The first is "quantity x price", such
                        ' as "2.5 x " followed by Mone and "3.00"; the second is the description
                        ' cut to isizes-4 followed by a space and the tag.
                        mymsg.Append(Math.Round(CDbl(bcopi.Item(0, lrow).Value), 3) & " x " &
                                     Mone.ToString & Format(prdeclass, "#,##0.00") & vbCrLf)
                        mymsg.Append(Left(fila2, isizes - 4) & " " & tipeStatus & vbCrLf)

                    End If


                End If

            Next

            mymsg.Append(StrDup(isizes, "-") & vbCrLf)

            ' All totals lines share one layout: the label padded and cut to isizes-18, a space,
            ' then currency and amount right-aligned in 17, so each line is exactly isizes long.
            ' At isizes 40 the label gets 22 characters.
            mymsg.Append(Left("SUBTTL " & Space(isizes), (isizes - 18)) & " " &
                         Right(Space(17) & Mone.ToString & Format(SubTotal, "#,##0.00"), 17) & vbCrLf)
            mymsg.Append(StrDup(isizes, "-") & vbCrLf)

            ' The discount and service lines appear only when their percentage is above zero.
            If prdes > 0 Then

                Dim prrdesc As String
                prrdesc = Format(CDbl(prdes), "00.00")

                mymsg.Append(Left("DESCUENTO " & prrdesc & Space(isizes), (isizes - 18)) & " " &
                             Right(Space(17) & Mone.ToString & Format(Tot_Desc, "#,##0.00"), 17) & vbCrLf)
            End If

            'servicios
            If prRec > 0 Then
                Dim prr As String
                prr = Format(CDbl(prRec), "00.00")
                mymsg.Append(Left("SERVICIO " & prr & Space(isizes), (isizes - 18)) & " " &
                             Right(Space(17) & Mone.ToString & Format(Tot_Recargo, "#,##0.00"), 17) & vbCrLf)
            End If


            ' The extra tax line is printed only when MyCodeCountry is 170 and Tot_imp4 is
            ' positive.
            If MyCodeCountry = 170 Then
                If Tot_imp4 > 0 Then
                    Dim prTpor As String
                    prTpor = Format(CDbl(TporOtrIva), "00.00")
                    mymsg.Append(Left(" IM NAC CONS " & prTpor & " % " & Space(isizes), (isizes - 18)) & " " &
                                 Right(Space(17) & Mone.ToString & Format(Tot_imp4, "#,##0.00"), 17) & vbCrLf)
                End If
            End If

            ' Prints the exempt total, then each rate's base (b1 to b3) and tax (i1 to i3). Lines
            ' appear only for rates whose base is positive. Tax amounts are formatted through
            ' My_Formati rather than Format.
            If be > 0 Then
                mymsg.Append(Left("TOTAL EXENTO " & Space(isizes), (isizes - 18)) & " " &
                             Right(Space(17) & Mone.ToString & Format(be, "#,##0.00"), 17) & vbCrLf)
            End If

            If b1 > 0 Then
                mymsg.Append(Left("BI G (" & Format(Iva1, "00.00") & "%)" & Space(isizes), (isizes - 18)) & " " &
                             Right(Space(17) & Mone.ToString & Format(b1, "#,##0.00"), 17) & vbCrLf)

                mymsg.Append(Left("IVA G (" & Format(Iva1, "00.00") & "%)" & Space(isizes), (isizes - 18)) & " " &
                             Right(Space(17) & Mone.ToString & My_Formati(i1, "#,##0.00"), 17) &
                             vbCrLf)

            End If
            If b2 > 0 Then


                mymsg.Append(Left("BI G (" & Format(Iva2, "00.00") & "%)" & Space(isizes), (isizes - 18)) & " " &
                             Right(Space(17) & Mone.ToString & Format(b2, "#,##0.00"), 17) & vbCrLf)

                mymsg.Append(Left("IVA G (" & Format(Iva2, "00.00") & "%)" & Space(isizes), (isizes - 18)) & " " &
                             Right(Space(17) & Mone.ToString & My_Formati(i2, "#,##0.00"), 17) &
                             vbCrLf)

            End If
            If b3 > 0 Then

                mymsg.Append(Left("BI G (" & Format(Iva3, "00.00") & "%)" & Space(isizes), (isizes - 18)) & " " &
                             Right(Space(17) & Mone.ToString & Format(b3, "#,##0.00"), 17) & vbCrLf)

                mymsg.Append(Left("IVA G (" & Format(Iva3, "00.00") & "%)" & Space(isizes), (isizes - 18)) & " " &
                             Right(Space(17) & Mone.ToString & My_Formati(i3, "#,##0.00"), 17) &
                             vbCrLf)


            End If


            mymsg.Append(StrDup(isizes, "-") & vbCrLf)

            mymsg.Append(Left("TOTAL " & Space(isizes), (isizes - 18)) & " " &
                         Right(Space(17) & Mone.ToString & Format(MontoApagar, "#,##0.00"), 17) & vbCrLf)
            mymsg.Append(StrDup(isizes, "-") & vbCrLf)


            'FORMAS DE PAGO
            If Cond_pago Then
                ' Credit sales always get the credit label, whatever det_Pago holds.
                mymsg.Append("800VENTA CREDITO" & vbCrLf) 'detpago
            Else
                ' det_Pago is matched by exact text, including case. Unmatched values fall through
                ' to the multiple-payment label. Every label carries the "800" prefix exactly as
                ' written here.
                Select Case det_Pago
                    Case "Efectivo"
                        mymsg.Append("800EFECTIVO" & vbCrLf)
                    Case "Tarjeta 1"
                        mymsg.Append("800T.DEBITO" & vbCrLf)
                    Case "Tarjeta 2"
                        mymsg.Append("800T.CREDITO" & vbCrLf)
                    Case "Cheque"
                        mymsg.Append("800CHEQUE" & vbCrLf)
                    Case "Nota de Credito"
                        mymsg.Append("800NOTA DE CREDITO" & vbCrLf)
                    ' This case label is computed at run time from IVApais, which VB allows in
                    ' Select Case.
                    Case "Retencion " & IVApais.ToString
                        mymsg.Append("800RETENCION " & IVApais.ToString & vbCrLf)
                    Case "Retencion ISLR"
                        mymsg.Append("800RETENCION ISLR" & vbCrLf)
                    Case "Cesta Tickets"
                        mymsg.Append("800TICKETS CUPON" & vbCrLf)
                    Case "Credito"
                        mymsg.Append("800VENTA CREDITO" & vbCrLf)
                    Case Else
                        mymsg.Append("800PAGO MULTIPLE" & vbCrLf) 'detpago
                End Select
            End If

            mymsg.Append("   " & vbCrLf)

            Dim retorno As Short
            Dim cdie As String
            cdie = mymsg.ToString

            ' Only the closing call's status decides the result; the InformeGerencial status is
            ' overwritten without being checked.
            retorno = Bematech_FI_InformeGerencial(cdie)
            retorno = Bematech_FI_CierraInformeGerencial()

            If retorno = 1 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

#End Region

#Region "INFORME DE OPERADOR DE CAJA"

    ''' <summary>
    ''' Prints a cash-operator report. It includes company lines from the shared company fields,
    ''' shift start and end times taken from labels on the info and main forms, one line per row of
    ''' info.db1, and the totals shown on the info form. Only the closing status and exceptions
    ''' decide the result.
    ''' </summary>
    Friend Function BM_Operador() As Boolean
        Dim mymsg As New Text.StringBuilder
        Try
            Dim retorno As Short

            mymsg.Length = 0
            mymsg.Append(NombreEmpresa.ToString & vbCrLf)
            mymsg.Append(IDpais.ToString & " " & RifEmpresa.ToString & vbCrLf)
            mymsg.Append(DirEmpresa.ToString & vbCrLf)
            mymsg.Append(TelEmpresa.ToString & vbCrLf)

            ' Dates and times come from display labels, so whatever text the forms show is printed
            ' unchanged.
            mymsg.Append("             Fecha: " & main.lblfecaja.Text & vbCrLf)
            mymsg.Append("-----------------------------------------" & vbCrLf)
            mymsg.Append(" INFORME DE OPERADOR DE CAJA " & vbCrLf)
            mymsg.Append("-----------------------------------------" & vbCrLf)
            mymsg.Append("Operador " & vbCrLf)
            mymsg.Append("Hora de Inicio " & info.Label2.Text & vbCrLf)
            mymsg.Append("Hora de Cierre " & main.lblhora.Text & vbCrLf)
            mymsg.Append("Fecha de Inicio " & info.Label4.Text & vbCrLf)
            mymsg.Append("Fecha de cierre " & main.lblfecaja.Text & vbCrLf)
            mymsg.Append("Equipo " & YoSoy & vbCrLf)
            mymsg.Append("-----------------------------------------" & vbCrLf)
            mymsg.Append("Descripción                  Precio      " & vbCrLf)

            ' Each row prints column 0 cut to 27 characters, a space, and column 1 rounded to
            ' decTot decimals. With decTot 2, 12.3456 prints "12.35". The conversion to String
            ' drops trailing zeros, so 10.5 prints "10.5".
            For xro = 0 To (info.db1.RowCount - 1)

                mymsg.Append(
                    Strings.Left(
                        CType(info.db1.Item(0, xro).Value, String), 27) & " " & CType(
                            Math.Round(CDbl(info.db1.Item(1, xro).Value), decTot), String) & vbCrLf)

            Next

            mymsg.Append("Totales                  " & info.lbltotalventa.Text & vbCrLf)
            mymsg.Append("Total en Caja            " & info.txtcaja.Text & vbCrLf)


            Dim cdie As String
            cdie = mymsg.ToString
            retorno = Bematech_FI_InformeGerencial(cdie)
            retorno = Bematech_FI_CierraInformeGerencial()

            If Not retorno = 1 Then
                Return False
            End If

            Return True


        Catch ex As Exception
            Return False
        End Try
    End Function

#End Region

#Region "RECIBO DE PAGOS O COBRO"


    ''' <summary>
    ''' Prints a payment receipt from one tab-separated string. Field 0 is the receipt kind, 1 an
    ''' ID, 2 the name (cut to 40), 3 the value printed after IDpais, 4 the document number, 5 the
    ''' amount and 6 the document date. Fewer than seven fields makes an index throw
    ''' IndexOutOfRangeException, which the Catch turns into False before anything prints.
    ''' </summary>
    Friend Function BM_ReciboPago(detmon As String) As Boolean
        Dim mymsg As New Text.StringBuilder
        Try
            Dim retorno As Short
            Dim efor(12) As String

            ' Split returns a new array that replaces the one declared above, so the array's
            ' length is set by the number of tabs, not by that declaration.
            efor = Split(detmon, vbTab)

            mymsg.Length = 0
            mymsg.Append("       RECIBO DE " & efor(0) & vbCrLf)
            mymsg.Append("    " & vbCrLf)
            mymsg.Append(" RECIBE SATISFACTORIAMENTE: " & vbCrLf)
            mymsg.Append(Left(efor(2), 40) & vbCrLf)
            mymsg.Append(IDpais.ToString & " " & efor(3) & "ID " & efor(1) & vbCrLf)
            mymsg.Append("   " & vbCrLf)
            mymsg.Append("   " & vbCrLf)
            mymsg.Append("       POR CONCEPTO DE: " & vbCrLf)
            mymsg.Append(" " & efor(0) & "Documento # " & efor(4) & vbCrLf)
            mymsg.Append(" De fecha principal " & efor(6) & "Documento # " & efor(4) & vbCrLf)
            mymsg.Append(" TOTAL DEUDA " & efor(5) & "Documento # " & efor(4) & vbCrLf)
            mymsg.Append(" TOTAL " & efor(0) & Mone.ToString & " " & efor(5))


            Dim cdie As String
            cdie = mymsg.ToString
            retorno = Bematech_FI_InformeGerencial(cdie)
            retorno = Bematech_FI_CierraInformeGerencial()

            If Not retorno = 1 Then
                Return False
            End If

            Return True


        Catch ex As Exception
            Return False
        End Try
    End Function

#End Region

#Region "RECIBO DE PAGOS O COBRO"

    ''' <summary>
    ''' Follows BM_ReciboPago's layout, adding the company name and ID and the program date at the
    ''' top. It also reads fields 7 and 8 to print the remaining debt. The string therefore needs at
    ''' least eight tab-separated fields, and nine when field 7 is numeric; with fewer, the index
    ''' throws and the Catch returns False.
    ''' </summary>
    Friend Function BM_ReciboPos(detmon As String) As Boolean
        Dim mymsg As New Text.StringBuilder
        Try
            Dim retorno As Short
            Dim efor(12) As String

            efor = Split(detmon, vbTab)

            mymsg.Length = 0

            mymsg.Append(NombreEmpresa.ToString & vbCrLf)
            mymsg.Append(RifEmpresa.ToString & vbCrLf)
            mymsg.Append("   " & vbCrLf)
            mymsg.Append("             FECHA " & main.lblfecaja.Text & vbCrLf)
            mymsg.Append("      " & vbCrLf)
            mymsg.Append("       RECIBO DE " & efor(0) & vbCrLf)
            mymsg.Append("    " & vbCrLf)
            mymsg.Append(" RECIDO POR PARTE DE: " & vbCrLf)
            mymsg.Append(Left(efor(2), 40) & vbCrLf)
            mymsg.Append(IDpais.ToString & " " & efor(3) & "ID " & efor(1) & vbCrLf)
            mymsg.Append("   " & vbCrLf)
            mymsg.Append("   " & vbCrLf)
            mymsg.Append("       POR CONCEPTO DE: " & vbCrLf)
            mymsg.Append(" " & efor(0) & "Documento # " & efor(4) & vbCrLf)
            mymsg.Append(" De fecha principal " & efor(6) & " Documento # " & efor(4) & vbCrLf)
            mymsg.Append(" DEUDA INICIAL " & efor(5) & " Documento # " & efor(4) & vbCrLf)

            Dim result1, result2, result3 As Double

            ' Remaining debt is field 7 minus field 8, with a non-numeric field 8 counted as 0;
            ' "100" and "30" print 70, rounded to decTot decimals. The line is left out when field
            ' 7 is not numeric.
            If IsNumeric(efor(7)) Then
                result1 = CDbl(efor(7))
                If IsNumeric((efor(8))) Then result2 = CDbl(efor(8)) Else result2 = 0

                result3 = result1 - result2
                mymsg.Append("Deuda Actual " & Mone.ToString & " " & (Math.Round(result3, decTot)) & vbCrLf)
            End If


            mymsg.Append(" TOTAL " & efor(0) & Mone.ToString & " " & efor(5))

            Dim cdie As String
            cdie = mymsg.ToString
            retorno = Bematech_FI_InformeGerencial(cdie)
            retorno = Bematech_FI_CierraInformeGerencial()

            If Not retorno = 1 Then
                Return False
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function


#End Region

#Region "PREFACTURAS MATRICIALES"

    ''' <summary>
    ''' Prints a quote, or an account detail when PCS is True, on a fixed 38-character width. Only
    ''' the first three grid rows are printed; the fourth row adds a notice line, and later rows are
    ''' skipped. Without PCS a totals block follows. The "No valido como factura" footer and
    ''' signature lines are printed in both modes.
    ''' </summary>
    Friend Function BM_Preliminar(ByVal MesOx As String,
                                  Obji As Object,
                                  SubTotal As Double,
                                  b1 As Double,
                                  SubEx As Double,
                                  i1a As Double,
                                  TTotal As Double,
                                  prRec As Double,
                                  Tot_Recargo As Double,
                                  TporOtrIva As Double,
                                  Tot_imp4 As Double,
                                  ByVal FechaEmite As String,
                                  Optional PCS As Boolean = False) As Boolean

        Dim bcopi = CType(Obji, DataGridView)
        Dim mymsg As New Text.StringBuilder
        Dim prdeclass As Double
        Dim totfijo As Double
        Dim tpagon1 = False
        Dim casitot As Long, totlin As Long, MTot As Long
        'FACTURACION
        totlin = 0
        Dim fila1 As String
        Dim fila2 As String
        Dim totalfijo As Double
        Dim estado As String = ""
        Dim msgc As New Text.StringBuilder
        Dim wico, wixor, myi, myiva As String
        Dim prcs As Short
        Dim mylocx As Integer
        Dim earr2(2) As String
        Try
            msgc.Length = 0
            ' MesOx heads the slip, cut to 38 characters.
            msgc.Append(Left(MesOx, 38) & vbCrLf)

            If PCS = False Then
                msgc.Append(Left("    *   P R E S U P U E S T O   *", 38) & vbCrLf)
            Else
                msgc.Append(Left(" *  DETALLE DE CUENTA  *", 38) & vbCrLf)
            End If

            For lrow As Integer = 0 To bcopi.Rows.Count - 1

                If PCS = False Then
                    If lrow < 3 Then
                        ' Each quote row has quantity and description padded or cut to 25, a
                        ' space, and column 4 right-aligned in 12, for 38 characters in all.
                        msgc.Append(Left(Left((bcopi.Item(0, lrow).Value & " " & bcopi.Item(2, lrow).Value & _
                        Space(25)), 25) & _
                                         Space(1) & Right(Space(10) & bcopi.Item(4, lrow).Value, 12), 38) & vbCrLf)
                    ElseIf lrow = 3 Then
                        msgc.Append("Bematech-No puede imprimir mas lineas *" & vbCrLf)
                    End If
                Else
                    If lrow < 3 Then
                        ' Account-detail rows show only quantity and description, cut to 38.
                        msgc.Append(Left((bcopi.Item(0, lrow).Value & " " & bcopi.Item(2, lrow).Value), 38) & vbCrLf)
                    ElseIf lrow = 3 Then
                        msgc.Append("Bematech-No puede imprimir mas lineas *" & vbCrLf)
                    End If
                End If


            Next

            If PCS = False Then
                msgc.Append(StrDup(38, "-") & vbCrLf)
                ' //cabecera
                msgc.Append("    SUB TOTAL  " & Right(Space(24) & Format(SubTotal, "#,##0.00"), 24) & vbCrLf)

                ' The service line prints even when prRec is 0, with prRec right-aligned in 4
                ' characters.
                msgc.Append("    SERVICIO    " & Right(Space(4) & prRec, 4) & " %  " &
                            Right(Space(13) & Format(Tot_Recargo, "#,##0.00"), 15) & vbCrLf)

                ' The base and tax lines use only the first rate, Iva1, with b1 and i1a, and
                ' appear only when SubTotal is positive.
                If SubTotal > 0 Then ' %
                    msgc.Append("    BASE IMP.   " & Right(Space(4) & Iva1, 4) & " %  " &
                                Right(Space(13) & Format(b1, "#,##0.00"), 15) & vbCrLf)

                    msgc.Append("    " & IVApais.ToString & "   " & Right(Space(4) & Iva1, 4) & " %  " &
                                Right(Space(21) & My_Formati(i1a, "#,##0.00"), 21) & vbCrLf)

                End If

                If SubEx > 0 Then
                    msgc.Append("    TOTAL EXENTO       " & Right(Space(16) & Format(SubEx, "#,##0.00"), 16) & vbCrLf)
                End If

                msgc.Append("    TOTAL    " & Right(Space(26) & Format(TTotal, "#,##0.00"), 26) & vbCrLf)
                msgc.Append(StrDup(38, "-") & vbCrLf)
            End If


            ' mensajePre is printed only when it is longer than one character, cut to 40.
            If mensajePre.Length > 1 Then msgc.Append(Left(mensajePre.ToString, 40) & vbCrLf)

            msgc.Append(" No valido como factura " & vbCrLf)
            msgc.Append("Cliente ______________________________" & vbCrLf)
            ' Underscores fill the line to 38 characters: IDpais, a space, then 40 minus its
            ' length minus 3 underscores. A 3-character IDpais gets 34 underscores, for 3+1+34 =
            ' 38.
            msgc.Append(IDpais.ToString & " " & StrDup(40 - IDpais.Length - 3, "_") & vbCrLf)
            msgc.Append("   ")


            Dim retorno As Short
            Dim cdie As String
            cdie = msgc.ToString
            retorno = Bematech_FI_InformeGerencial(cdie)
            retorno = Bematech_FI_CierraInformeGerencial()

            If Not retorno = 1 Then
                Return False
            Else
                Return True

            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

#End Region

#Region "ENCABEZADOS Y PIE PARA LAS VENTAS DELIVERI"

    ''' <summary>
    ''' Prints a delivery slip of width isizes from a "|"-separated detalles string and the order
    ''' grid. Field 0 is the recipient, 2 the address and 3 the dispatcher, so at least four fields
    ''' are needed; fewer throws, and the Catch returns False. The order lines are followed by the
    ''' order total, a blank for the delivery cost and the dispatcher's name.
    ''' </summary>
    Friend Function BM_Delivery(detalles As String,
                                Obji As Object,
                                Totalapagar As Double,
                                fechaemite As String,
                                isizes As Integer) As Boolean

        Dim bardeli = CType(Obji, DataGridView)
        Dim mymsg As New Text.StringBuilder
        Dim datosdep() As String

        Try
            datosdep = Split(detalles, "|")

            Dim retorno As Short


            mymsg.Length = 0
            mymsg.Append(Strings.Left(":: DELIVERY - DESPACHO A DOMICILIO ::", isizes) & vbCrLf)
            mymsg.Append(Strings.Left(" Fecha: " & fechaemite, isizes) & vbCrLf)
            ' "hh:mm tt" gives a 12-hour time with the current culture's AM/PM designator.
            mymsg.Append(Strings.Left("  Hora: " & Format(TimeOfDay(), ("hh:mm tt")), isizes) & vbCrLf)
            mymsg.Append(Strings.Left("Recibe: " & datosdep(0), isizes) & vbCrLf)
            mymsg.Append(Strings.Left("Despachar en: " & datosdep(2), isizes) & vbCrLf)

            ' The address wraps over up to three lines. The first holds "Despachar en: " (14
            ' characters) and isizes-14 address characters; the next two hold isizes characters
            ' each. At isizes 40 these are characters 1 to 26, 27 to 66 and 67 to 106, and
            ' anything after that is not printed.
            If (datosdep(2).Length > (isizes - 14)) Then
                mymsg.Append((Mid(datosdep(2), (isizes - 14) + 1, isizes)) & vbCrLf)
            End If

            If (datosdep(2).Length > (isizes - 14 + isizes)) Then
                mymsg.Append((Mid(datosdep(2), (isizes - 14 + isizes) + 1, isizes)) & vbCrLf)
            End If

            mymsg.Append(Strings.Left("[- Productos Despachados en Pedido -]", isizes) & vbCrLf)

            Dim settip(), setido(), setddf() As String

            For lrow As Integer = 0 To bardeli.Rows.Count - 1
                ' Each row prints the code, a dash and the description, cut to isizes.
                mymsg.Append((Left(bardeli.Item(0, lrow).Value & "-" & bardeli.Item(2, lrow).Value & _
                                  Space(isizes - 14), isizes)) & vbCrLf)

                ' Columns 12 to 14 hold optional "|"-separated extras. For a non-empty cell, its
                ' second field is printed after "*** " and cut to 40. A non-empty cell without "|"
                ' has no second field, so the index throws and the slip returns False.
                If bardeli.Item(12, lrow).Value <> vbNullString Then
                    settip = Strings.Split(bardeli.Item(12, lrow).Value, "|")
                    mymsg.Append("*** " & Left(settip(1), 40) & vbCrLf)
                End If

                If bardeli.Item(13, lrow).Value <> vbNullString Then
                    setido = Strings.Split(bardeli.Item(13, lrow).Value, "|")
                    mymsg.Append("*** " & Left(setido(1), 40) & vbCrLf)
                End If

                If bardeli.Item(14, lrow).Value <> vbNullString Then
                    setddf = Strings.Split(bardeli.Item(14, lrow).Value, "|")
                    mymsg.Append("*** " & Left(setddf(1), 40) & vbCrLf)
                End If
            Next


            mymsg.Append(StrDup(isizes, "-") & vbCrLf)
            ' Totalapagar is concatenated using the default Double-to-text conversion, with no
            ' fixed decimals, so 25.5 prints "25.5".
            mymsg.Append(Left("Total Pedido " & Mone.ToString & " " & Totalapagar, isizes) & vbCrLf)
            ' Leaves a run of isizes-24 underscores for the delivery cost, 16 at isizes 40. With
            ' isizes below 24, StrDup gets a negative count and throws, and the slip returns
            ' False.
            mymsg.Append(Left("Costo del Despacho " & Mone.ToString & StrDup((isizes - 24), "_"), isizes) & vbCrLf)
            mymsg.Append(Left("Despachado por: " & datosdep(3).ToUpper, isizes) & vbCrLf)
            mymsg.Append("  ")

            Dim cdie As String
            cdie = mymsg.ToString

            retorno = Bematech_FI_InformeGerencial(cdie)
            retorno = Bematech_FI_CierraInformeGerencial()

            If Not retorno = 1 Then
                Return False
            End If

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

#End Region

#Region "Imprimir Propinas"

    ''' <summary>
    ''' Prints a tip receipt with the waiter name nmeson, the date, the current 12-hour time, the
    ''' amount and the document number, each line cut to isizes. Like the other slips, it is sent in
    ''' one InformeGerencial call and closed, and only the closing status and exceptions make it
    ''' return False.
    ''' </summary>
    Friend Function BM_Propina(nmeson As String, Totalpropina As Double, fechaemite As String,
                               ndoc As String, isizes As Integer) As Boolean
        Dim retornos As Boolean = True

        Dim mymsg As New Text.StringBuilder


        Dim retorno As Short
        Try

            mymsg.Length = 0

            mymsg.Append(Strings.Left(":: RECIBI PROPINA ::", isizes) & vbCrLf)
            mymsg.Append(StrDup(isizes, "-") & vbCrLf)
            mymsg.Append(Strings.Left(" Fecha: " & fechaemite, isizes) & vbCrLf)
            mymsg.Append(Strings.Left("  Hora: " & Format(TimeOfDay(), ("hh:mm tt")), isizes) & vbCrLf)
            mymsg.Append(Strings.Left("Recibe: " & nmeson, isizes) & vbCrLf)
            mymsg.Append(StrDup(isizes, "-") & vbCrLf)
            ' Uses the same default Double text as the delivery slip, with no fixed decimals.
            mymsg.Append(Strings.Left("Total Propina " & Mone.ToString & " " & Totalpropina, isizes) & vbCrLf)
            mymsg.Append(Strings.Left("Por documento # " & ndoc, isizes) & vbCrLf)
            mymsg.Append("  ")
            mymsg.Append("  ")

            Dim cdie As String
            cdie = mymsg.ToString

            retorno = Bematech_FI_InformeGerencial(cdie)

            retorno = Bematech_FI_CierraInformeGerencial()

            If Not retorno = 1 Then
                Return False
            End If

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

#End Region

End Class
