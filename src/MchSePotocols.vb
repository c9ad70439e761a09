' Routes each card-terminal request to one of two provider classes, chosen by a protocol number: 1
' selects InstaPago_msEnlace and 2 selects Vpos_msEnlace. Every public method follows the same
' pattern. It builds a fresh provider object for that one call, forwards its arguments unchanged
' and returns the provider's result as is. Nothing is shared between the methods or kept between
' calls, so any instance state a provider object builds up is dropped when the method returns. A
' protocol number other than 1 or 2 calls nothing and yields an empty string or False, depending
' on the method's return type.
Imports System.IO.Ports
Public Class MchSePotocols
    Friend NumpuertoVpos As String = "8085"
    Dim LocalAnswer As String = ""

    Public Function Compra_TarjetasN(ByVal lxprot As Short, Nmonto As Double, Ncedula As String) As String
    
        ' Starts empty so that an unmatched protocol returns "" rather than Nothing; for example,
        ' Compra_TarjetasN(3, 150, "V123") enters neither branch and returns "".
        Dim xAnsw As String = ""
        ' With lxprot = 2 and Nmonto = 150.0 the call becomes Vpos_msEnlace.Compra_Tarjetas(150.0,
        ' Ncedula), and whatever text it returns comes back unchanged; this method does no
        ' checking of the amount or the ID.
        If lxprot = 1 Then
            Dim mProtoc As New InstaPago_msEnlace
            xAnsw = mProtoc.Compra_Tarjetas(Nmonto, Ncedula)

        ElseIf lxprot = 2 Then
            Dim mProtoc As New Vpos_msEnlace
            xAnsw = mProtoc.Compra_Tarjetas(Nmonto, Ncedula)
        End If

        Return xAnsw
    End Function

    ''' <summary>
    ''' Same dispatch as Compra_TarjetasN, but calls the provider's Compra_TDC_TecladoAbierto; each
    ''' branch names its own class, so when a provider's signature changes both branches must be
    ''' edited to stay in step.
    ''' </summary>
    Public Function Compra_TDC_TecladoAbiertoN(ByVal lxprot As Short, Nmonto As Double, Ncedula As String) As String
        Dim xAnsw As String = ""
        If lxprot = 1 Then
            Dim mProtoc As New InstaPago_msEnlace
            xAnsw = mProtoc.Compra_TDC_TecladoAbierto(Nmonto, Ncedula)

        ElseIf lxprot = 2 Then
            Dim mProtoc As New Vpos_msEnlace
            xAnsw = mProtoc.Compra_TDC_TecladoAbierto(Nmonto, Ncedula)
        End If
        Return xAnsw
    End Function

    Public Function Conformar_ChequesN(ByVal lxprot As Short, Nmonto As Double, Ncedula As String) As String

        Dim xAnsw As String = ""
        If lxprot = 1 Then
            Dim mProtoc As New InstaPago_msEnlace
            xAnsw = mProtoc.Conformar_Cheques(Nmonto, Ncedula)

        ElseIf lxprot = 2 Then
            Dim mProtoc As New Vpos_msEnlace
            xAnsw = mProtoc.Conformar_Cheques(Nmonto, Ncedula)
        End If

        Return xAnsw
    End Function

    ''' <summary>
    ''' Takes only a sequence string, passed untouched to the provider's Anulacion_Compra; nothing
    ''' here checks it against an earlier purchase made through this class.
    ''' </summary>
    Public Function Anulacion_CompraN(ByVal lxprot As Short, Nsecuencia As String) As String

        Dim xAnsw As String = ""
        If lxprot = 1 Then
            Dim mProtoc As New InstaPago_msEnlace
            xAnsw = mProtoc.Anulacion_Compra(Nsecuencia)

        ElseIf lxprot = 2 Then
            Dim mProtoc As New Vpos_msEnlace
            xAnsw = mProtoc.Anulacion_Compra(Nsecuencia)
        End If

        Return xAnsw
    End Function


    Public Function Preautorizar_TDCN(ByVal lxprot As Short, Nmonto As Double, Ncedula As String) As String

        Dim xAnsw As String = ""
        If lxprot = 1 Then
            Dim mProtoc As New InstaPago_msEnlace
            xAnsw = mProtoc.Preautorizar_TDC(Nmonto, Ncedula)

        ElseIf lxprot = 2 Then
            Dim mProtoc As New Vpos_msEnlace
            xAnsw = mProtoc.Preautorizar_TDC(Nmonto, Ncedula)
        End If

        Return xAnsw
    End Function

    ''' <summary>
    ''' Both amounts go through in the order Ncomision, then NAvance; swapping them would still
    ''' compile because both are Double, so the order has to be kept by hand when editing this
    ''' method or Retiro_EfectivoN.
    ''' </summary>
    Public Function Avance_EfectivoN(ByVal lxprot As Short, Ncomision As Double, NAvance As Double, Ncedula As String) As String

        Dim xAnsw As String = ""
        If lxprot = 1 Then
            Dim mProtoc As New InstaPago_msEnlace
            xAnsw = mProtoc.Avance_Efectivo(Ncomision, NAvance, Ncedula)

        ElseIf lxprot = 2 Then
            Dim mProtoc As New Vpos_msEnlace
            xAnsw = mProtoc.Avance_Efectivo(Ncomision, NAvance, Ncedula)
        End If
        Return xAnsw
    End Function


    ''' <summary>
    ''' Same argument order as Avance_EfectivoN: commission first, then the amount.
    ''' </summary>
    Public Function Retiro_EfectivoN(ByVal lxprot As Short, Ncomision As Double, NAvance As Double, Ncedula As String) As String

        Dim xAnsw As String = ""
        If lxprot = 1 Then
            Dim mProtoc As New InstaPago_msEnlace
            xAnsw = mProtoc.Retiro_Efectivo(Ncomision, NAvance, Ncedula)

        ElseIf lxprot = 2 Then
            Dim mProtoc As New Vpos_msEnlace
            xAnsw = mProtoc.Retiro_Efectivo(Ncomision, NAvance, Ncedula)
        End If
        Return xAnsw
    End Function

    Public Function ConsumoAjuste_TDCN(ByVal lxprot As Short, Nmonto As Double, Ncedula As String) As String

        Dim xAnsw As String = ""
        If lxprot = 1 Then
            Dim mProtoc As New InstaPago_msEnlace
            xAnsw = mProtoc.ConsumoAjuste_TDC(Nmonto, Ncedula)

        ElseIf lxprot = 2 Then
            Dim mProtoc As New Vpos_msEnlace
            xAnsw = mProtoc.ConsumoAjuste_TDC(Nmonto, Ncedula)
        End If
        Return xAnsw
    End Function

    Public Function Compra_mas_ServicioN(ByVal lxprot As Short, Nmonto As Double, Ncedula As String) As String

        Dim xAnsw As String = ""
        If lxprot = 1 Then
            Dim mProtoc As New InstaPago_msEnlace
            xAnsw = mProtoc.Compra_mas_Servicio(Nmonto, Ncedula)

        ElseIf lxprot = 2 Then
            Dim mProtoc As New Vpos_msEnlace
            xAnsw = mProtoc.Compra_mas_Servicio(Nmonto, Ncedula)
        End If
        Return xAnsw
    End Function

    Public Function Pago_ServicioN(ByVal lxprot As Short, Nmonto As Double, Ncedula As String) As String

        Dim xAnsw As String = ""
        If lxprot = 1 Then
            Dim mProtoc As New InstaPago_msEnlace
            xAnsw = mProtoc.Pago_Servicio(Nmonto, Ncedula)

        ElseIf lxprot = 2 Then
            Dim mProtoc As New Vpos_msEnlace
            xAnsw = mProtoc.Pago_Servicio(Nmonto, Ncedula)
        End If
        Return xAnsw
    End Function

    ''' <summary>
    ''' The methods from here through Imprime_UltimoCierreN take no data beyond the protocol number;
    ''' an unknown protocol returns "" without creating any provider object.
    ''' </summary>
    Public Function PreCierre_CajaN(ByVal lxprot As Short) As String

        Dim xAnsw As String = ""
        If lxprot = 1 Then
            Dim mProtoc As New InstaPago_msEnlace
            xAnsw = mProtoc.PreCierre_Caja()

        ElseIf lxprot = 2 Then
            Dim mProtoc As New Vpos_msEnlace
            xAnsw = mProtoc.PreCierre_Caja()
        End If
        Return xAnsw
    End Function

    Public Function Cierre_CajaN(ByVal lxprot As Short) As String

        Dim xAnsw As String = ""
        If lxprot = 1 Then
            Dim mProtoc As New InstaPago_msEnlace
            xAnsw = mProtoc.Cierre_Caja()

        ElseIf lxprot = 2 Then
            Dim mProtoc As New Vpos_msEnlace
            xAnsw = mProtoc.Cierre_Caja()
        End If
        Return xAnsw
    End Function

    Public Function Imprime_UltimoVoucher_AprobadoN(ByVal lxprot As Short) As String

        Dim xAnsw As String = ""
        If lxprot = 1 Then
            Dim mProtoc As New InstaPago_msEnlace
            xAnsw = mProtoc.Imprime_UltimoVoucher_Aprobado()

        ElseIf lxprot = 2 Then
            Dim mProtoc As New Vpos_msEnlace
            xAnsw = mProtoc.Imprime_UltimoVoucher_Aprobado()
        End If
        Return xAnsw
    End Function

    Public Function Imprime_UltimoVoucher_ProcesadoN(ByVal lxprot As Short) As String

        Dim xAnsw As String = ""
        If lxprot = 1 Then
            Dim mProtoc As New InstaPago_msEnlace
            xAnsw = mProtoc.Imprime_UltimoVoucher_Procesado()

        ElseIf lxprot = 2 Then
            Dim mProtoc As New Vpos_msEnlace
            xAnsw = mProtoc.Imprime_UltimoVoucher_Procesado()
        End If
        Return xAnsw
    End Function

    Public Function Imprime_UltimoCierreN(ByVal lxprot As Short) As String

        Dim xAnsw As String = ""
        If lxprot = 1 Then
            Dim mProtoc As New InstaPago_msEnlace
            xAnsw = mProtoc.Imprime_UltimoCierre()

        ElseIf lxprot = 2 Then
            Dim mProtoc As New Vpos_msEnlace
            xAnsw = mProtoc.Imprime_UltimoCierre()
        End If
        Return xAnsw
    End Function

    Public Function Configurar_Vpos_MiscelaneosN(ByVal lxprot As Short) As Boolean

        ' Left unassigned, a Boolean starts as False, so an unmatched protocol reports False,
        ' which a caller cannot tell apart from a provider that returned False.
        Dim xAnsw As Boolean
        If lxprot = 1 Then
            Dim mProtoc As New InstaPago_msEnlace
            xAnsw = mProtoc.Configurar_Vpos_Miscelaneos()

        ElseIf lxprot = 2 Then
            Dim mProtoc As New Vpos_msEnlace
            xAnsw = mProtoc.Configurar_Vpos_Miscelaneos()
        End If
        Return xAnsw
    End Function

    Public Function Configurar_Vpos_PuertoN(ByVal lxprot As Short) As Boolean

        Dim xAnsw As Boolean
        If lxprot = 1 Then
            Dim mProtoc As New InstaPago_msEnlace
            xAnsw = mProtoc.Configurar_Vpos_Puerto()

        ElseIf lxprot = 2 Then
            Dim mProtoc As New Vpos_msEnlace
            xAnsw = mProtoc.Configurar_Vpos_Puerto()
        End If
        Return xAnsw
    End Function

    ''' <summary>
    ''' A new provider instance is constructed on every call, so polling this method repeatedly
    ''' builds a new object each time.
    ''' </summary>
    Public Function ChecK_Status_RunN(ByVal lxprot As Short) As Boolean

        Dim xAnsw As Boolean
        If lxprot = 1 Then
            Dim mProtoc As New InstaPago_msEnlace
            xAnsw = mProtoc.ChecK_Status_Run()

        ElseIf lxprot = 2 Then
            Dim mProtoc As New Vpos_msEnlace
            xAnsw = mProtoc.ChecK_Status_Run()
        End If
        Return xAnsw
    End Function
    ''' <summary>
    ''' rifinfo is forwarded as is; as with the other Boolean methods, a protocol other than 1 or 2
    ''' gives False.
    ''' </summary>
    Public Function ChecK_Status_legalN(ByVal lxprot As Short, rifinfo As String) As Boolean

        Dim xAnsw As Boolean
        If lxprot = 1 Then
            Dim mProtoc As New InstaPago_msEnlace
            xAnsw = mProtoc.ChecK_Status_legal(rifinfo)

        ElseIf lxprot = 2 Then
            Dim mProtoc As New Vpos_msEnlace
            xAnsw = mProtoc.ChecK_Status_legal(rifinfo)
        End If
        Return xAnsw
    End Function

    ''' <summary>
    ''' letiu is typed Object and passed straight through, so this method's signature enforces no
    ''' particular type for it; cartipo, lacedul and LavanceEfe are forwarded in the same positions.
    ''' </summary>
    Public Function LeerCardsVposN(ByVal lxprot As Short, letiu As Object, cartipo As Integer, lacedul As String, LavanceEfe As Double) As Boolean

        Dim xAnsw As Boolean
        If lxprot = 1 Then
            Dim mProtoc As New InstaPago_msEnlace
            xAnsw = mProtoc.LeerCardsVpos(letiu, cartipo, lacedul, LavanceEfe)

        ElseIf lxprot = 2 Then
            Dim mProtoc As New Vpos_msEnlace
            xAnsw = mProtoc.LeerCardsVpos(letiu, cartipo, lacedul, LavanceEfe)
        End If
        Return xAnsw
    End Function

    ''' <summary>
    ''' nptovpos is handed to the provider's CierraConfVpos without change; this method neither
    ''' reads nor updates NumpuertoVpos.
    ''' </summary>
    Public Function CierraConfVposN(ByVal lxprot As Short, nptovpos As String) As Boolean
        Dim xAnsw As Boolean
        If lxprot = 1 Then
            Dim mProtoc As New InstaPago_msEnlace
            xAnsw = mProtoc.CierraConfVpos(nptovpos)

        ElseIf lxprot = 2 Then
            Dim mProtoc As New Vpos_msEnlace
            xAnsw = mProtoc.CierraConfVpos(nptovpos)

        End If
        Return xAnsw

    End Function

    ''' <summary>
    ''' The provider's reply as text, which ReciboAllPos reads: InstaPago's voucher folder and port
    ''' ("C:\voucher\|8085"); "" for an unknown protocol, when no card terminal is set up.
    ''' </summary>
    Public Function AbreConfIniciaVposN(ByVal lxprot As Short) As String
        Dim xAnsw As String = ""
        If lxprot = 1 Then
            Dim mProtoc As New InstaPago_msEnlace
            xAnsw = mProtoc.AbreConfIniciaVpos()

        ElseIf lxprot = 2 Then
            Dim mProtoc As New Vpos_msEnlace
            xAnsw = mProtoc.AbreConfIniciaVpos()

        End If
        Return xAnsw

    End Function

    ''' <summary>
    ''' alm and nint pass through unchanged to the provider's DevStrSecond, so how the text is read
    ''' depends entirely on the selected provider; this method only picks which one runs.
    ''' </summary>
    Public Function DevStrSecondN(ByVal lxprot As Short, alm As String, nint As Integer) As String
        Dim xAnsw As String = ""
        If lxprot = 1 Then
            Dim mProtoc As New InstaPago_msEnlace
            xAnsw = mProtoc.DevStrSecond(alm, nint)

        ElseIf lxprot = 2 Then
            Dim mProtoc As New Vpos_msEnlace
            xAnsw = mProtoc.DevStrSecond(alm, nint)

        End If

        Return xAnsw

    End Function
End Class
