Imports System.Math
Imports MySql.Data.MySqlClient

Partial Module modMaster


    Friend Function Get_StrucForCreateClientes(ByVal bfind As String) As String
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then Return ""
        myData = New DataTable 'create recordset

        myCommand.Connection = CoN

        Dim mySQL As String
        mySQL = "select * FROM clientes where crif='" & MySqlHelper.EscapeString(If(bfind, "")) & "' "
        myCommand.CommandText = mySQL

        Dim resps() As String
        Dim resul As Integer

        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)

            If myData.Rows.Count > 0 Then
                ReDim resps(16)
                resps(1) = Replace(myData.Rows(0).Item("crif").ToString().ToUpper(), "-", "") 'rif o r.s.
                resps(2) = myData.Rows(0).Item("cnombre").ToString().ToUpper
                resps(3) = myData.Rows(0).Item("cdireccion").ToString()
                resps(4) = myData.Rows(0).Item("ctelefono").ToString()
                resps(5) = myData.Rows(0).Item("ccorreo").ToString()
                resps(6) = myData.Rows(0).Item("cobservaciones").ToString()
                resps(7) = myData.Rows(0).Item("cestado").ToString()
                resps(8) = Val(myData.Rows(0).Item("caplicaiva").ToString()) 'caplicaiva
                resps(9) = Val(myData.Rows(0).Item("climitar").ToString()) 'climitar
                resps(10) = Val(myData.Rows(0).Item("cvendesimp").ToString()) 'cvendesimp
                resps(11) = myData.Rows(0).Item("cfechainicio").ToString()
                resps(12) = myData.Rows(0).Item("ccontribuy").ToString()
                resps(13) = myData.Rows(0).Item("cidentifica").ToString()
                resps(14) = myData.Rows(0).Item("cjuridic").ToString()

                CN_Close(CoN)

                AquiCopiasParam.Length = 0 'limpiamos el stringbuilder

                resul = CrearClientesNew(1, resps(1), resps(2), resps(3), "", "", resps(4), resps(5), resps(6), _
                                     Val(resps(7)), Val(resps(8)), "", "", 0, 0, 0, 0, resps(11), "", "", 0, "", 0, 0, 0, 0, _
                                  0, 0, 0, Val(resps(10)), "", "", 0, 0, 0, "", "", "", "", 0, "", resps(12), resps(13), resps(14)) 'LOS 3 FINALES SON LOS PATRONALES
                If AquiCopiasParam.ToString.Length > 0 Then
                    Return AquiCopiasParam.ToString
                Else
                    Return ""
                End If
            Else
                CN_Close(CoN)
                Return ""
            End If

        Catch myErrADO As Exception
            CN_Close(CoN)
            Return ""
        End Try
    End Function

    Friend Function Modifica_inventarioTodos(ByVal afech1 As String, ByVal implicavalor1 As Short, ByVal cod1 As String, ByVal descri1 As String, ByVal cant1 As Double, ByVal precio1 As Double, ByVal costo1 As Double, ByVal fecha1 As String, ByVal hora1 As String, ByVal deta1 As String, ByVal usuar1 As String, ByVal equip1 As String, ByVal Es_sucursal As Boolean) As Boolean
        If Es_sucursal Then Exit Function 'se sale de registrar bitacoras en el server real xq se encuentra conectada al server local !

        Dim afech As DateTime = eformatTime(afech1)

        afech1 = "E_A_I" & Format(afech.Month, "00") & afech.Year

        Try
            'modifica al archivo
            FileOpen(1, RGlobaL & Empfolder & "Data\" & afech1 & ".res", OpenMode.Append) ' Open file for append.
            'con inventario modifico existencia
            'modifico existencia en el archivo de inventario
            PrintLine(1, implicavalor1 & ControlChars.Tab & cod1 & ControlChars.Tab & descri1 & ControlChars.Tab & cant1 & ControlChars.Tab & fecha1 & ControlChars.Tab & hora1 & ControlChars.Tab & precio1 & ControlChars.Tab & costo1 & ControlChars.Tab & deta1 & ControlChars.Tab & usuar1 & ControlChars.Tab & equip1) ' Insert data into a sequential file.
            Return True
        Catch ex As Exception
            ' An error occurred while trying to modify the inventory file.
            Return False
        Finally
            FileClose(1)
        End Try

    End Function

    Friend Sub Countries_Format()

        Dim Lafecha As DateTime = Today.Date
        MoneSimb.Length = 0
        IDpais.Length = 0
        IVApais.Length = 0
        OtrImpuesto.Length = 0
        DocSTR.Length = 0
        ClienteSTR.Length = 0
        PalabraBase.Length = 0
        MesoneroName.Length = 0

        With New Prod_listados
            Dim result() As String = Split(.Dev_Data_Integrated_Country(IntCountry.ToString), "|")
            '11|Venezuela|IVA|I.A.B.R|16|5|1|Bs.|RIF|CLIENTE|TICKET|dd/MM/yyyy|.|,|
            '0  | 1      |2  |3    |4 |5|6|7  |8  |9      |10    |11        |12|13|
            MyCodeCountry = Val(result(0))
            MoneSimb.Append(result(7))
            IDpais.Append(result(1))
            IVApais.Append(result(2))
            OtrImpuesto.Append(result(3))
            DocSTR.Append(result(8))
            ClienteSTR.Append(result(9))
            PalabraBase.Append(result(10))
            MesoneroName.Append(result(14))

            If result(11) = "dd/MM/yyyy" Then
                If Mid(Lafecha, 3, 1) = "-" Then
                    MsgBox("¡La configuración Regional de Fecha es incorrecta al Pais" & vbNewLine & "La fecha debe estar en Formato (dd/MM/yyyy) y esta en (dd-MM-yyyy)", MsgBoxStyle.Critical, "Configuración Regional de Fecha")
                End If
            ElseIf result(11) = "dd-MM-yyyy" Then
                If Mid(Lafecha, 3, 1) = "/" Then
                    MsgBox("¡La configuración Regional de Fecha es incorrecta al Pais" & vbNewLine & "La fecha debe estar en Formato (dd-MM-yyyy) y esta en (dd/MM/yyyy)", MsgBoxStyle.Critical, "Configuración Regional de Fecha")
                End If
            End If

            If result(12) = "1500,15" Then
                If CStr(Val("1500.15")) <> "1500,15" Then
                    MsgBox("¡La configuración Regional del programa es inadecuada" & vbNewLine & "El Separador decimal debe ser (,) y el de miles (.)", MsgBoxStyle.Critical, "Configuración Regional (" & IntCountry.ToString & ")")
                End If
            ElseIf result(12) = "1500.15" Then
                If CStr(Val("1500.15")) <> "1500.15" Then
                    MsgBox("¡La configuración Regional del programa es inadecuada" & vbNewLine & "El Separador decimal debe ser (.) y el de miles (,)", MsgBoxStyle.Critical, "Configuración Regional (" & IntCountry.ToString & ")")
                End If
            End If

            If result(13) = "0" Then eDec = False Else eDec = True ' si es 0 es decimales si no es entero ok
        End With
    End Sub


    Friend Function RevisarinComb(ByVal bfind As String, ByVal strexcluir As String) As Boolean
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then Return False
        myData = New DataTable 'create recordset

        myCommand.Connection = CoN

        Dim mySQL As String
        mySQL = "select ccode2 FROM comboss where ccode2 ='" + MySqlHelper.EscapeString(If(bfind, "")) + "' and pdepaid " & strexcluir & ";"

        myCommand.CommandText = mySQL
        myAdapter.SelectCommand = myCommand
        Try
            myAdapter.Fill(myData)
            If myData.Rows.Count = 0 Then
                CN_Close(CoN)
                Return False
            End If
            CN_Close(CoN)
            Return True
        Catch myerror As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' las transacciones son las siguientes:
    ''' 0: ingreso,
    ''' 1: ingreso PA,
    ''' 2: ingreso saldo cliente,
    ''' 3: egreso,
    ''' 4: egreso PA,
    ''' 5: pago factura,
    ''' 6: ingreso saldo proveedor,
    ''' 7: reintegro saldo proveedor,
    ''' 8: ingreso plan,
    ''' 9: prestamo a empleado,
    ''' 10: abono a deuda empleado,
    ''' 11: devoluciones - nota de credito.
    ''' </summary>
    Friend Sub PreparaCtrlPagoCobro(ByVal itransaccion As Integer, ByVal iunica As Integer, _
    ByVal iTotalPagar As Double, ByVal ititulo As String, ByVal intercoding As String, ByVal indoc As String, ByVal ifecha As String, _
    ByVal itpagagado As Double, ByVal ideudainicial As Double, ByVal itafavor As Double, ByVal itactbuttafavor As Boolean, _
    ByVal idcustomer As Integer, Optional ByVal iotros As String = "")
        If iunica = 1 Then
            PagoCtrl.lblambito.Text = "Documento Unico"
        Else
            PagoCtrl.lblambito.Text = "Varios Documentos"
        End If

        If itransaccion = 0 Then '(S)pago factura////////////////////////// INGRESO GENERICO A PROOVEDORES
            PagoCtrl.LBLTIPO.Text = "INGRESO"
            PagoCtrl.LBL1.Text = "Total Deuda " & Mone.ToString
            PagoCtrl.lbl2.Text = "Total Ingreso " & Mone.ToString
            PagoCtrl.lblpagoperfil.Text = LosMediosCobros.ToString
        ElseIf itransaccion = 1 Then '(Fc)pago factura/////////////////////// INGRESO GENERICO A CLIENTES
            PagoCtrl.LBLTIPO.Text = "INGRESO PA"
            PagoCtrl.LBL1.Text = "Total Deuda " & Mone.ToString
            PagoCtrl.lbl2.Text = "Total Ingreso " & Mone.ToString
            PagoCtrl.lblpagoperfil.Text = LosMediosCobros.ToString
        ElseIf itransaccion = 2 Then 'INGRESO a cliente//////////////////////  INGRESO DE SALDO A FABOR DE UN CLIENTE
            PagoCtrl.LBLTIPO.Text = "INGRESO SALDO CLIENTE"
            PagoCtrl.LBL1.Text = "Saldo Actual " & Mone.ToString
            PagoCtrl.lbl2.Text = "Total Ingreso " & Mone.ToString
            PagoCtrl.lblpagoperfil.Text = LosMediosCobros.ToString
        ElseIf itransaccion = 3 Then 'egreso/////////////////////////////////////////////////////// EGRESO GENERICO
            PagoCtrl.LBLTIPO.Text = "EGRESO"
            PagoCtrl.LBL1.Text = "Saldo Actual " & Mone.ToString
            PagoCtrl.lbl2.Text = "Total Egreso " & Mone.ToString
            PagoCtrl.lblpagoperfil.Text = LosMediosPagos.ToString
        ElseIf itransaccion = 4 Then 'EGRESO CON PAGOS PARCIALES /// PAGO GENERICO
            PagoCtrl.LBLTIPO.Text = "EGRESO PA"
            PagoCtrl.LBL1.Text = "Total Pagado " & Mone.ToString
            PagoCtrl.lbl2.Text = "Total Devolución " & Mone.ToString
            PagoCtrl.lblpagoperfil.Text = LosMediosPagos.ToString
        ElseIf itransaccion = 5 Then 'PAGO A FACTURA/////////////////////////////////////////////PAGO DE DOCUMENTOS A PROVEEDOR
            PagoCtrl.LBLTIPO.Text = "PAGO FACTURA"
            PagoCtrl.LBL1.Text = "Saldo Actual " & Mone.ToString
            PagoCtrl.lbl2.Text = "Total a Pagar " & Mone.ToString
            PagoCtrl.Label3.Text = iotros
            PagoCtrl.lblpagoperfil.Text = LosMediosPagos.ToString
        ElseIf itransaccion = 6 Then 'INGRESO SALDO PROVEEDOR///////////////////////////////////// INGRESO DE SALDO A FABOR DE UN PROVEEDOR
            PagoCtrl.LBLTIPO.Text = "INGRESO SALDO PROVEEDOR"
            PagoCtrl.LBL1.Text = "Saldo Actual " & Mone.ToString
            PagoCtrl.lbl2.Text = "Total Ingreso " & Mone.ToString
            PagoCtrl.lblpagoperfil.Text = LosMediosPagos.ToString
        ElseIf itransaccion = 7 Then 'GASTO SALDO PROVEEDOR/////////////////////////////////////////////// EGRESO DE SALDO A FABOR DE UN PROVEEDOR
            PagoCtrl.LBLTIPO.Text = "REINTEGRO SALDO PROVEEDOR"
            PagoCtrl.LBL1.Text = "Saldo Actual " & Mone.ToString
            PagoCtrl.lbl2.Text = "Total Egreso " & Mone.ToString
            PagoCtrl.lblpagoperfil.Text = LosMediosPagos.ToString
        ElseIf itransaccion = 8 Then 'AQUI PRECISA ABONOS A CREDITOS AUMENTADOS A EL MISMO
            PagoCtrl.LBLTIPO.Text = "INGRESO PLAN"
            PagoCtrl.LBL1.Text = "Saldo Actual " & Mone.ToString
            PagoCtrl.lbl2.Text = "Total Ingreso " & Mone.ToString
            PagoCtrl.lblpagoperfil.Text = LosMediosCobros.ToString
        ElseIf itransaccion = 9 Then 'prestamo a EMPLEADOS
            PagoCtrl.LBLTIPO.Text = "PRESTAMO A EMPLEADO"
            PagoCtrl.LBL1.Text = "Maximo Prestamo " & Mone.ToString
            PagoCtrl.lbl2.Text = "Total Prestamo " & Mone.ToString
            PagoCtrl.Label3.Text = iotros
            PagoCtrl.lblpagoperfil.Text = LosMediosPagos.ToString
        ElseIf itransaccion = 10 Then 'Abono a deudas empleados
            PagoCtrl.LBLTIPO.Text = "ABONO A DEUDA EMPLEADO"
            PagoCtrl.LBL1.Text = "Total Deuda " & Mone.ToString
            PagoCtrl.lbl2.Text = "Total Pago o Abono " & Mone.ToString
            PagoCtrl.lblpagoperfil.Text = LosMediosPagos.ToString
        ElseIf itransaccion = 11 Then 'Devoluciones a cliente
            PagoCtrl.LBLTIPO.Text = "DEVOLUCIONES - NOTA DE CREDITO"
            PagoCtrl.LBL1.Text = "Saldo Actual " & Mone.ToString
            PagoCtrl.lbl2.Text = "Total Egreso " & Mone.ToString
            PagoCtrl.chkrecibo.Enabled = False
            PagoCtrl.chkrecibo.CheckState = CheckState.Unchecked
            PagoCtrl.lblpagoperfil.Text = LosMediosPagos.ToString
        End If

        PagoCtrl.Text = ititulo
        PagoCtrl.lblfinal.Text = Format(iTotalPagar, "#,##0.00")
        PagoCtrl.lblcodigoclass.Text = intercoding
        PagoCtrl.txtndoc.Text = indoc
        PagoCtrl.txtndoc.Tag = iunica
        PagoCtrl.txtfecha.Text = ifecha

        PagoCtrl.txt3.Text = Format(itpagagado, "#,##0.00") 'MONTO MAXIMO A PAGAR O COBRAR
        PagoCtrl.txtdeudainicia.Text = Format(ideudainicial, "#,##0.00") 'MONTO MINIMO A PAGAR O COBRAR
        PagoCtrl.lblafavor.Text = itafavor
        PagoCtrl.btnsaldo.Enabled = itactbuttafavor

        'QUE BOTON DE SALDO SE MUESTRA Y OCULTA DEPENDIENDO SI TIENE SALDO A FAVOR EL CLIENTE
        If itafavor > 0 And itactbuttafavor Then
            PagoCtrl.btnsaldo.Enabled = True
            PagoCtrl.lblafavor.Visible = True
            PagoCtrl.lblsaldofav.TextAlign = Drawing.ContentAlignment.BottomRight
        Else
            PagoCtrl.btnsaldo.Enabled = False
            PagoCtrl.btnsaldo.Enabled = False
            PagoCtrl.lblafavor.Visible = False
            PagoCtrl.lblsaldofav.TextAlign = Drawing.ContentAlignment.MiddleRight
        End If

        PagoCtrl.lbllocalid.Text = idcustomer
        PagoCtrl.lblpagado.Text = 0

        PagoCtrl.ShowDialog()
    End Sub

    Friend Function Saldo_Proveedores(ByVal bfind As String, ByVal por_monto As Double, ByVal chr1 As Char, Optional ByVal GI As Short = 0) As Boolean
        If bfind = "" Then Return False
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then Return False
        myData = New DataTable 'create recordset

        myCommand.Connection = CoN

        Dim mySQL As String
        Dim Fsaldo As Double
        If GI = 0 Then
            mySQL = "select ssaldoa FROM proveedores where replace(replace(srif,'-',''),'.','') ='" + MySqlHelper.EscapeString(Replace(bfind, "-", "")) + "';"
        Else
            mySQL = "select ssaldoa FROM proveedores where sproid ='" + MySqlHelper.EscapeString(bfind) + "';"
        End If
        myCommand.CommandText = mySQL
        myAdapter.SelectCommand = myCommand

        Try
            myAdapter.Fill(myData)
            If myData.Rows.Count = 0 Then
                CN_Close(CoN)
                Return False
            End If

            If IsNumeric(myData.Rows(0).Item("ssaldoa").ToString()) Then
                Fsaldo = Reemplazardecimales(myData.Rows(0).Item("ssaldoa").ToString()) 'actual
            Else
                Fsaldo = 0
            End If

            CN_Close(CoN)

            If chr1 = "+" Then
                Fsaldo += por_monto
            Else
                Fsaldo -= por_monto
            End If

            Dim linea = "replace(replace(srif,'-',''),'.','') ='" + MySqlHelper.EscapeString(Replace(bfind, "-", "")) + "';"
            If GI = 1 Then
                linea = "sproid ='" + MySqlHelper.EscapeString(bfind) + "';"
            End If

            If CrearVarios("Update proveedores Set ssaldoa = " & Replace(Fsaldo, ",", ".") & " where " & linea) Then
                Saldo_Proveedores = True
            Else
                Saldo_Proveedores = False
            End If

        Catch myerror As Exception
            CN_Close(CoN)
            Exit Function
        Finally
            CN_Close(CoN)
        End Try

    End Function

    Friend Sub MyFondoImagen()
        If My.Computer.FileSystem.FileExists(RLocaL & Empfolder & "Servicios\main_full.jpg") Then
            Try
                ' Open an existing file. 
                main.tl1.BackgroundImage = Image.FromFile(RLocaL & Empfolder & "Servicios\main_full.jpg")
            Catch excp As Exception
            End Try
        End If
    End Sub

    Friend Function My_Formati(ByVal elvalor As Double, ByVal enumdec As Short, Optional ByVal ef As Short = 0) As String
        Dim cad As String

        Dim valor As Double = Round(elvalor, enumdec)
        If ef = 0 Then
            cad = "0." & StrDup(enumdec, "0")
        Else
            cad = "#,##0." & StrDup(enumdec, "0")
        End If

        Return Format(valor, cad)
    End Function

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'FUNCIONES DE MANEJO DE PRECIOS
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

    ''' <summary>
    ''' OPERACION PARCIAL DE DEVOLVER EL % DE CAMBIO POR DIFERENCIA DE PRECIOS
    ''' POR AHORA ESTA FUNCION YA ESTA MULTIPLICADA
    ''' </summary>
    Friend Function DevPorcent(ByVal basecAL As Double, ByVal aMonto As Double) As Double
        If basecAL > 0 And aMonto > 0 Then
            Dim nuevo As Double
            nuevo = aMonto - basecAL
            Return Format((nuevo / basecAL) * 100, "00.00") 'esta funcion si lleva el *100
        End If
        Return 0
    End Function

    ''' <summary>
    ''' OPERACION PARCIAL DE AUMENTAR EL PRECIO O DISMINUIRLO EN UN X PORCIENTO YA MULTIPLICADO
    ''' POR AHORA ESTA FUNCION YA ESTA MULTIPLICADA
    ''' </summary>
    Friend Function DevPrecioVal(ByVal basecAL As Double, ByVal aMonto As Double, Optional ByVal cc As Char = "+"c) As Double
        If basecAL = 0 Then Exit Function
        If aMonto > 0 And basecAL > 0 Then
            If cc = "+" Then
                Return Format(basecAL + ((basecAL * aMonto) / 100), "0.00")
            Else
                Return Format(basecAL - ((basecAL * aMonto) / 100), "0.00")
            End If
        End If
        Return 0
    End Function


End Module
