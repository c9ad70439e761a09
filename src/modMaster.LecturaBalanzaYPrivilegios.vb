Module modMaster

    Friend Quien_es As String                                                           'Nombre de Usuario que esta Utilizando el Sistema
    Friend Quien_esDiario As String                                                     'Nombre del Dia de la Semana en el que se imprimio un documento Fiscal
    Friend exOpera As Boolean
    Friend WhitoutSafe As Boolean
    'Friend BalModelo As System.Text.StringBuilder
    'Friend answer_bal As System.Text.StringBuilder                                  'Respuesta que da la Balanza
    Private Function PrDataReceived() As String
        Dim ra As String = main.PrTBalanza.ReadExisting()

        If BalModelo.ToString = "CAS PD I" Or BalModelo.ToString = "CAS PD II" Or BalModelo.ToString = "PS1XD ACLAS" Then
            Try
                ra = Mid(ra, 2, Len(ra) - 2)
                answer_bal.Length = 0
                Select Case ra
                    Case "?P"
                        answer_bal.Append(Format(0, "0.000"))
                    Case "?A"
                        answer_bal.Append("")
                    Case "?D"
                        answer_bal.Append("")
                    Case Else
                        answer_bal.Append(Integer.Parse(Mid(ra, 1, 2)) & "," & Mid(ra, 3, 3))
                End Select
            Catch ex As Exception
                answer_bal.Append("")
            End Try

        ElseIf BalModelo.ToString = "CAS AD-25" Then
            Try
                Dim estado As String
                answer_bal.Length = 0
                ra = Replace(ra, "", "")
                ra = Replace(ra, Chr(3) & Chr(4), "")
                estado = Trim(Mid(ra, 1, 1))
                ra = Trim(Mid(ra, 2, Len(ra) - 4))
                If IsNumeric(ra) Then
                    answer_bal.Append(ra)
                Else
                    answer_bal.Append("")
                End If
            Catch ex As Exception
                answer_bal.Append("")
            End Try
        ElseIf BalModelo.ToString = "XACTA XAC-30" Then
            Try
                ra = Trim(Replace(ra, "", ""))
                ra = Mid(ra, 2, 6)
                ra = Replace(ra, ".", ",")
                answer_bal.Length = 0
                If IsNumeric(ra) Then
                    answer_bal.Append(Format(CDbl(ra), "0.000"))
                    If CDbl(ra) < 0 Then
                        answer_bal.Length = 0
                        answer_bal.Append("XI")
                    End If
                Else
                    Select Case Left(ra, 3)
                        Case "S10"
                            BalanzaNumber()
                        Case "S01"            'Sin Movimiento Total  Saldo Negativo en Menos  TO Todos los Digitos en 0000000Kg Y Reconocido Bien
                            answer_bal.Append(Format(0, "0.000"))
                        Case "S20"
                            answer_bal.Append(Format(0, "0.000"))
                        Case Else

                    End Select
                End If
            Catch ex As Exception
                answer_bal.Append("")
            End Try
        ElseIf BalModelo.ToString = "CAPEL V3" Then
            Dim cad As String
            Dim i, cont As Integer
            Try
                ra = Trim(Replace(ra, "", ""))
                cad = ""
                For i = 0 To (ra.Length - 1)
                    cont = cont + 1
                    cad &= Mid(ra, Val(ra.Length) - i, 1)
                    If cont = 2 Then
                        cad &= "."
                    End If
                Next
                ra = Replace(cad, ".", ",")
                answer_bal.Length = 0
                If IsNumeric(ra) Then
                    answer_bal.Append(Format(CDbl(ra), "0.000"))
                    If CDbl(ra) < 0 Then
                        answer_bal.Length = 0
                        answer_bal.Append("XI")
                    End If
                Else
                    answer_bal.Append("")
                End If
            Catch ex As Exception
                answer_bal.Append("")
            End Try
        ElseIf BalModelo.ToString = "XACTA KSP-30" Then
            Try
                Dim pos As Integer = InStr(Trim(ra), "S")
                ra = Trim(Replace(ra, "", ""))
                ra = Mid(ra, pos, 10)
                ra = Replace(Mid(ra, 2, 7), ".", ",")
                answer_bal.Length = 0
                If IsNumeric(ra) Then
                    answer_bal.Append(Format(CDbl(ra), "0.000"))
                    If CDbl(ra) < 0 Then
                        answer_bal.Length = 0
                        answer_bal.Append("XI")
                    End If
                Else
                    Select Case Left(ra, 3)
                        Case "gP0"
                            BalanzaNumber()
                        Case "000"
                            BalanzaNumber()
                        Case "" 'Sin Comunicacion       RE=S20.00
                            answer_bal.Append(Format(0, "0.000"))
                        Case "S20"
                            answer_bal.Append(Format(0, "0.000"))
                        Case Else
                            answer_bal.Append("0")
                    End Select
                End If
            Catch ex As Exception
                answer_bal.Append("")
            End Try

        Else
            Try
                Dim estado As String
                answer_bal.Length = 0
                ra = Replace(ra, "", "")
                ra = Replace(ra, Chr(3) & Chr(4), "")
                estado = Trim(Mid(ra, 1, 1))
                ra = Trim(Mid(ra, 2, Len(ra) - 4))
                If IsNumeric(ra) Then
                    answer_bal.Append(ra)
                Else
                    answer_bal.Append("")
                End If
            Catch ex As Exception
                answer_bal.Append("")
            End Try
        End If
        If main.PrTBalanza.IsOpen Then main.PrTBalanza.Close()
        Return answer_bal.ToString
    End Function

    Friend Function Seguro(ByVal CodEA As Int16, ByVal edescribe As String) As Boolean
        Dim lTipo As String
        Dim LQE As String

        lTipo = Left(Quien_es, 2)   'Tipo Privilegio
        LQE = Left(Quien_esDiario, 2)   'Tipo Privilegio

        Dim Req As Boolean = True

        If (WhitoutSafe And LQE = "25") Or (WhitoutSafe And LQE = "24") Then
            If Not exOpera Then
                Req = False
            ElseIf CodEA = 22 Then
                Req = True
            ElseIf LQE = "25" Or LQE = "24" Then
                Req = False
            Else
                Req = True

            End If
        End If

        If Req Then
            pasword.Tag = CodEA
            pasword.lblpasw.Tag = edescribe
            If pasword.ShowDialog() = DialogResult.OK Then Seguridad(CodEA, edescribe)
        Else
            Seguridad(CodEA, edescribe)
        End If

    End Function

    Function CalcPrivilegios(ByVal listo As String, ByVal ubica As Integer) As Boolean
        Dim c As Integer = CInt(Mid(listo, ubica + 1, 1))
        If c = 1 Then
            Return True
        Else
            Return False
        End If
    End Function

    Friend Function ValidarPrivilegios(ByVal ubica As Integer) As Boolean
        Dim lTipo As String
        Dim listo As String

        lTipo = Left(Quien_es, 2)   'Tipo Privilegio
        listo = Mid(Quien_es, 3)    'Listado de Privilegios Q dice si es Permitido  o No 

        Select Case lTipo
            Case 25    'Administrador
                ValidarPrivilegios = True
            Case 24    'Capitan de Mar
                ValidarPrivilegios = False
                Select Case ubica
                    Case 1 'Configuracion
                        If CalcPrivilegios(listo, 0) Then validarprivilegios = True
                    Case 9, 84 'El Botonaso Configuracion Actualizaciones
                        If CalcPrivilegios(listo, 1) Then validarprivilegios = True
                    Case 33 'Ejecuta Operaciones
                        If CalcPrivilegios(listo, 2) Then validarprivilegios = True
                    Case 47 'Definicion del Teclado
                        If CalcPrivilegios(listo, 3) Then validarprivilegios = True
                    Case 48 'Definicion Mesas
                        If CalcPrivilegios(listo, 4) Then validarprivilegios = True
                    Case 29 'Reportes Generales
                        If CalcPrivilegios(listo, 5) Then validarprivilegios = True
                    Case 58 'Ver Facturas
                        If CalcPrivilegios(listo, 6) Then validarprivilegios = True
                    Case 8 'Liquidacio de Cierre x Cajero
                        If CalcPrivilegios(listo, 7) Then validarprivilegios = True
                    Case 59 'ReeImprimir Ultimo Documento
                        If CalcPrivilegios(listo, 8) Then validarprivilegios = True
                    Case 55 'Margine de Utilidad
                        If CalcPrivilegios(listo, 9) Then validarprivilegios = True
                    Case 43 'Reporte Global Administrativo de Formas
                        If CalcPrivilegios(listo, 10) Then validarprivilegios = True
                    Case 11 'Manipulacion de BD entre cierres Ops y Graba Log de Cambios a la BD o Stad Only -> Advert
                        If CalcPrivilegios(listo, 11) Then validarprivilegios = True
                    Case 72 'Reporte de Ventas 
                        If CalcPrivilegios(listo, 12) Then validarprivilegios = True
                    Case 86 'Cancelacion Parcial desde las Mesas
                        If CalcPrivilegios(listo, 13) Then validarprivilegios = True
                    Case 70 'Reporte de Todas las Facturas Anuladas
                        If CalcPrivilegios(listo, 14) Then validarprivilegios = True
                    Case 89 'Backup y Copiar a Medios Externos
                        If CalcPrivilegios(listo, 15) Then validarprivilegios = True
                    Case 90 'Restaurar de Medios Externos
                        If CalcPrivilegios(listo, 16) Then validarprivilegios = True
                    Case 3, 13, 26, 27, 28, 50, 69, 71, 77, 79
                        ValidarPrivilegios = False
                    Case Else
                        ValidarPrivilegios = True
                End Select
            Case 23     'Mesonero
                ValidarPrivilegios = False
                Select Case ubica
                    Case 2, 7, 10, 14, 17, 18, 20, 31, 34, 37, 38, 40, 49, 70, 74, 75, 78, 80, 81, 83, 84
                        ValidarPrivilegios = True
                    Case Else
                        ValidarPrivilegios = False
                End Select
            Case 22     'Administrador de Bodegas             '0 Entradas y Descargos x Factura de Compra;1 Ajustes Contables;2 Reporte Entrada y Salidas de Inventario;
                ValidarPrivilegios = False                            '3 Reporte de Compras;4 Reporte General de Inventario de Bodgas;5 Actualiza Nombre del Producto
                Select Case ubica                                                                              '6 Entradas >por Compras al Inventario;7 Cambio de Producto de una Bodega a Otra
                    Case 22, 23 'Entrada Normal x Compra                                                                      '8 Ingra los Saldos Iniciales;9 Agrega Productos a Existencia para Bodega
                        ValidarPrivilegios = CalcPrivilegios(listo, 0)                                                  '10 Ajuste Cero por Mes(Descargos de Inventarios por Ventas); 11 Fijar Productos a Bodega
                    Case 78 'Salida de Merma Desperdicio                                            '12 Manejo de Bodegas
                        ValidarPrivilegios = CalcPrivilegios(listo, 1)                                                                    '13 Kardex de Producto-Bodega;14 Reportes de Compras > Facturas Desglozadas;15 Kardex de Productos
                    Case 24 'Entrada de Inventario x Ajusten                                            '16 Descarga Productos por Recetas; 17 Configurar los Porcentajes; 18 Llenar la Receta Contable
                        ValidarPrivilegios = CalcPrivilegios(listo, 2)                                                                   '19 Reporte Contable Ventas; 20 Reporte de Costos x Ventas de Productos; 21 Porcentaje de Mano de Obra
                    Case 76 'Salidas de Mercancia Consumida Personal                                            '22 Kardex General
                        ValidarPrivilegios = CalcPrivilegios(listo, 3)
                    Case 25 'Ajustes Entrada y Salida Dolares y Pesos                                            '23 Reestructuracion de Recetas
                        ValidarPrivilegios = CalcPrivilegios(listo, 4)
                    Case 41 'Descargo de Inventario a la Preparacion                                                                             '24 Recuperar Receta - No
                        ValidarPrivilegios = CalcPrivilegios(listo, 5)
                    Case 21 'Actualizador de Nombre de Productos del Inventario                                              '25 Configurar las bahias de Inventarios
                        ValidarPrivilegios = CalcPrivilegios(listo, 6)                                              '26 bahias
                    Case 16 'Clasificador de Categorias                                            '27 bahias por articulo
                        ValidarPrivilegios = CalcPrivilegios(listo, 7)
                    Case 81 'Definir los que te Arman o son una Receta Armada                                            '28 Reporte Saldos y Diferencias
                        ValidarPrivilegios = CalcPrivilegios(listo, 8)
                    Case 20 'Cambio de Nombre del Producto a Factura                                            '29 Definir las Unidades de Medidas
                        ValidarPrivilegios = CalcPrivilegios(listo, 9)                                              '30 Definir los Tipos de IVA
                    Case 75 'Reportes Generales                                            '31 Ventas Contables por Sucursal, Fecha y Hora Desde Internet
                        ValidarPrivilegios = CalcPrivilegios(listo, 10)
                    Case 10 'Ventas al Mostrador                                            '32 Ventas Contables por Sucursal, Fecha y Hora Desde Internet
                        ValidarPrivilegios = CalcPrivilegios(listo, 11)
                    Case 2 'Cambios de Mesas                                            '33 Maneja la data Historica del Sistema
                        ValidarPrivilegios = CalcPrivilegios(listo, 12)
                    Case 63 'Reimprime ultima Orden de Despacho                                            '34 Definir Descuentos a Clientes
                        ValidarPrivilegios = CalcPrivilegios(listo, 13)
                    Case 31 'Compilador Combos de Restaurantes y Recepcion de Ordenes de Despacho                                            '35 Modulo Cuentas por Cobrar-Pagar- Caja Chica
                        ValidarPrivilegios = CalcPrivilegios(listo, 14)                                              '36 Modulo Facturas No Fiscales
                    Case 42 'Anulación de Factura                                            '37 Compras No Fiscales
                        ValidarPrivilegios = CalcPrivilegios(listo, 15)                                              '38 Descargos Irreversibles de Inventario
                    Case 30 'Recepcion de Ordenes de Despacho                                            '39 Ver Modul Contable sin Argado en Pantalla
                        ValidarPrivilegios = CalcPrivilegios(listo, 16)
                    Case 35 'Manejo de Ajustes Contables de la Bodega y Cancelaras                                            '40 Carga Saldos Iniciales y Hace Ajustes Al Inventario
                        ValidarPrivilegios = CalcPrivilegios(listo, 17)
                    Case 44 'Nota de Cuadre y Nota de Factura Mesas                                            '41 Carga Saldos Veditos Manadados del Balance
                        ValidarPrivilegios = CalcPrivilegios(listo, 18)
                    Case 92 'Mesas Twiteras Mensajeras                         '42 Abre Mesas o Magico Teclado
                        ValidarPrivilegios = CalcPrivilegios(listo, 19)
                    Case 103 'Entrar al Modulo de Fondos de Caja Chica                                            '43 Cierra Mesas
                        ValidarPrivilegios = CalcPrivilegios(listo, 20)
                    Case 51 'Cierre Operacional por Cajero                                            '44 Reporte Resumen de Facturacion y Fiscalidad
                        ValidarPrivilegios = CalcPrivilegios(listo, 21)                             'Muestra Transferencias de Datos por Fechas Entre Sucursales
                    Case Else
                        ValidarPrivilegios = False
                End Select
            Case 20     'Contadores
                ValidarPrivilegios = False
                Select Case ubica
                    Case 1, 2, 3, 4, 6, 26, 27, 28, 34, 38, 45, 49, 50, 51, 54, 57, 64, 69, 71, 76, 77, 82, 84
                        ValidarPrivilegios = True
                    Case Else
                        ValidarPrivilegios = False
                End Select
            Case Else
                ValidarPrivilegios = False
                Select Case ubica
                        'Modulo Cuentas por Pagar
                    Case 22, 23
                        If CalcPrivilegios(listo, 0) Then ValidarPrivilegios = True
                        'Cuentas por Pagar
                    Case 78
                        If CalcPrivilegios(listo, 1) Then ValidarPrivilegios = True
                        'Registra Factura de Compra
                    Case 24
                        If CalcPrivilegios(listo, 2) Then ValidarPrivilegios = True
                        'Cancelar Abono a proveedor
                    Case 20
                        If CalcPrivilegios(listo, 3) Then ValidarPrivilegios = True
                        'Cancelar Abono a proveedor
                    Case 81
                        If CalcPrivilegios(listo, 4) Then ValidarPrivilegios = True
                        'Modulo Facturas No Fiscales
                    Case 76
                        If CalcPrivilegios(listo, 5) Then ValidarPrivilegios = True
                        'Modulo Facturas No Fiscales
                    Case 25
                        If CalcPrivilegios(listo, 6) Then ValidarPrivilegios = True
                    Case 21
                        If CalcPrivilegios(listo, 7) Then ValidarPrivilegios = True
                    Case 51
                        If CalcPrivilegios(listo, 8) Then ValidarPrivilegios = True
                    Case Else
                        ValidarPrivilegios = False
                End Select
        End Select
    End Function

End Module
