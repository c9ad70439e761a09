' Gates each privileged action of the application behind a numeric action code. Seguridad matches
' the code in one long If/ElseIf chain and asks ValidarPrivilegios whether the current user holds
' that code; on refusal it shows a message and leaves at once. On approval a branch does one of
' three things: it opens a form, runs a small action in place, or only sets the shared module flag
' HRespA to True so the calling code can carry out the operation itself. Each branch also stores a
' readable label in nivel. After the chain, one tab-separated line with the date, time, user
' names, label and the caller's description is appended to a monthly log file under the company
' folder. Denied requests, declined confirmations and a successful day restart all leave before
' that write, so only calls that reach the end of the chain are logged.
Imports MySql.Data.MySqlClient
Imports Microsoft.VisualBasic.DateAndTime
Imports Microsoft.Win32
Imports System.Data.OleDb

Partial Module modMaster

    ''' <summary>
    ''' CodEA picks the action, and edescribe is free text from the caller that is written in
    ''' parentheses after the label in the log line. Callers learn the outcome from HRespA, which
    ''' this function sets, and from the forms it opens, not from the Boolean result, which no
    ''' branch assigns.
    ''' </summary>
    Friend Function Seguridad(ByVal CodEA As Short, ByVal edescribe As String) As Boolean
        ' nivel starts empty, so a code that matches no branch (for example 52 or 84) still writes
        ' a log line, with an empty label before the parenthesised description.
        Dim nivel As String = ""
        ' HRespA is cleared on entry so a True left by an earlier call cannot read as approval for
        ' this one. It becomes True only in branches that open no form and leave the operation to
        ' the caller.
        HRespA = False

        ' Every branch follows the same pattern: set the label, check the privilege for this same
        ' code, then act. No two branches test the same value, so at most one branch runs per
        ' call.
        If CodEA = 1 Then
            nivel = "Configuración"

            ' ValidarPrivilegios receives the same code the branch matched, so the action code
            ' doubles as the privilege key. On False the user sees a denial message, and Exit
            ' Function skips both the action and the log line at the end.
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If


            ' Show opens the form modelessly, so Seguridad goes straight on to the log write while
            ' the setup form stays open.
            setup.Show()
        ElseIf CodEA = 2 Then
            nivel = "Inventario"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If


            invent.Show()
        ElseIf CodEA = 3 Then
            nivel = "Lista de Usuarios"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If


            Users.show()
        ElseIf CodEA = 4 Then
            nivel = "Reiniciar fecha de programa"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If


            ' The business date shown in the main window is reset to today before the database is
            ' touched. That label also feeds the log file name and the first field of the log line
            ' below.
            main.lblfecaja.Text = Date.Today.Date
            ' The UPDATE has no WHERE clause, so every row of diario1 is marked 'Iniciado' with
            ' today's date. The date is inserted as text in the current culture's format, and only
            ' a True from CrearVarios counts as success.
            If CrearVarios("UPDATE diario1 SET destadodia ='Iniciado', fecha1 ='" & Date.Today.Date & "';") = True Then
                main.UpdateHere()
                ' After this message, End terminates the whole process, so the log write below
                ' never runs for a successful restart. If CrearVarios returns anything but True,
                ' the branch falls through and the attempt is logged with the new date.
                MsgBox("¡Día Iniciado Satisfactoriamente!" & vbCrLf & "¡El programa se cerrará!", MsgBoxStyle.Information, "Problema corregido")
                End
            End If
        ElseIf CodEA = 5 Then
            nivel = "Modificar datos del Cliente"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            ' No form is opened here: the caller sees HRespA True and performs the client-data
            ' change itself. Every other branch that only sets the flag has the same shape.
            HRespA = True
        ElseIf CodEA = 6 Then
            nivel = "Servidor de Datos Global"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            ' ShowDialog is modal, so the log line for this code is written only after the dialog
            ' closes.
            ConfRut.ShowDialog()
        ElseIf CodEA = 7 Then
            nivel = "Ingresar a Proveedores "

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If


            proveedor.Show()
        ElseIf CodEA = 8 Then
            nivel = "Eliminar Proveedor "

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            HRespA = True
        ElseIf CodEA = 9 Then
            nivel = "Eliminar producto"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            HRespA = True
        ElseIf CodEA = 10 Then
            nivel = "Ingresar a compra de productos"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If


            compras.Show()
        ElseIf CodEA = 11 Then
            nivel = "Autorizar Autoconsumo"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            HRespA = True
        ElseIf CodEA = 12 Then
            nivel = "Traslado entre depositos"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            HRespA = True
        ElseIf CodEA = 13 Then
            nivel = "Editar Table de Acceso Rapido"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            HRespA = True
        ElseIf CodEA = 14 Then
            nivel = "Ingresar a traslado o ajustes"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            Traslados.Show()
        ElseIf CodEA = 15 Then
            nivel = "Editar Precio Manualmente"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            HRespA = True
        ElseIf CodEA = 16 Then
            nivel = "Cambiar al Precio 2"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            HRespA = True
        ElseIf CodEA = 17 Then
            nivel = "Reporte de Ventas diarias"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            rventas.Text = "Informe de Ventas"
            ' The caption is assigned before Show, so the report form opens already titled.
            rventas.Show()
        ElseIf CodEA = 18 Then
            nivel = "Ingresar a mesoneros y comisiones"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If


            mesoneros.Show()
        ElseIf CodEA = 19 Then
            nivel = "Entrada de existencias"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            ' The caption and the cost text copied from invent's label must be set before
            ' ShowDialog, because that call blocks until the entry form closes. The form therefore
            ' opens with the cost prefilled from the inventory form's current value.
            Entradasinv.Text = "Entrada de existencias"
            Entradasinv.txtcosto.Text = invent.lblelcostofull.Text
            Entradasinv.ShowDialog()
        ElseIf CodEA = 20 Then
            nivel = "Ficha de clientes"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            Clientes.Show()
        ElseIf CodEA = 21 Then
            nivel = "a favor en pagos"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            HRespA = True
        ElseIf CodEA = 22 Then
            nivel = "Opciones de Operador Iniciar/Cambiar"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If


            ' AbrirInfO runs before Label1 is read, and that label is then taken as the operator
            ' recorded earlier. An empty Label1 means there was no earlier operator, which skips
            ' the confirmation below.
            info.AbrirInfO()
            Dim usuviejo As String = info.Label1.Text
            Dim esiguales As Boolean = False
            ' With no logged-in name there is nothing to assign, so the branch stops here and no
            ' log line is written.
            If UserOnline = "" Then
                MsgBox("¡No se ha recibido ningún nombre de Operador!", MsgBoxStyle.Exclamation, "No se ha designado un Operador")
                Exit Function
            End If

            If Not usuviejo = UserOnline Then
                If Not usuviejo = "" Then
                    ' MsgBox returns 6 for Yes and 7 for No. The result is kept in a Short, and
                    ' only 7 aborts.
                    Dim opc As Short = MsgBox("El Operador introducido (" & UserOnline & ") es diferente al Operador anterior (" & usuviejo & ")" & vbCrLf & "¿Iniciará con este nuevo operador de todas formas?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Operador ingresado distinto al anterior")
                    If opc = 7 Then
                        Exit Function
                    End If
                End If
                ' The new operator becomes the daily operator, along with Quien_es. It is also
                ' copied into the info form's labels, with the time in Label2 and the business
                ' date in Label4, before that form is shown modally.
                UsuarioDiario = UserOnline
                Quien_esDiario = Quien_es
                info.Label1.Text = UsuarioDiario
                info.Label2.Text = TimeOfDay
                info.Label4.Text = main.lblfecaja.Text
                MsgBox("Bienvenido: *** " & UCase(UsuarioDiario) & " ***", MsgBoxStyle.Information, "Nuevo Operador Aceptado")
                ' The window title is rebuilt from a fixed product text, the company name cut to
                ' 70 characters by Left, and the current daily operator.
                main.Text = "Sistemas DordaBex - Restaurant  Ver.  1.0.49 - 23MR20  " & Left(NombreEmpresa.ToString, 70) & ".. Usuario: ( " & UsuarioDiario & ").."
                info.ShowDialog()
            Else

                ' When the operator is the same as before, the globals are refreshed and the title
                ' rebuilt, but the info dialog is not shown again.
                UsuarioDiario = UserOnline
                Quien_esDiario = Quien_es
                main.Text = "Sistemas DordaBex - Restaurant  Ver.  1.0.49 - 23MR20  " & Left(NombreEmpresa.ToString, 70) & ".. Usuario: ( " & UsuarioDiario & ").."
                MsgBox("Bienvenido de Nuevo: *** " & UCase(UsuarioDiario) & " ***", MsgBoxStyle.Information, "Operador en Proceso")
            End If
        ElseIf CodEA = 23 Then
            nivel = "Cerrar Operador"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            ' The info form is loaded and shown modally first. Only after it closes are the daily
            ' operator globals cleared, so the title rebuilt next shows an empty user.
            info.AbrirInfO()
            info.ShowDialog()
            UsuarioDiario = ""
            Quien_esDiario = ""
            main.Text = "Sistemas DordaBex - Restaurant  Ver.  1.0.49 - 23MR20  " & Left(NombreEmpresa.ToString, 70) & ".. Usuario: ( " & UsuarioDiario & ").."
        ElseIf CodEA = 24 Then
            nivel = "Devoluciones Notas de credito - Usuario"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            Devolucion.ShowDialog()
        ElseIf CodEA = 25 Then
            nivel = "Abrir cajon de dinero"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            ' Gaveta is called with 1 and no flag is set, so the whole action happens inside this
            ' branch.
            Gaveta(1)
        ElseIf CodEA = 26 Then
            nivel = "Eliminar Base de Datos"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            ' A second confirmation follows the privilege check. Answering No (7) returns before
            ' anything is changed or logged.
            Dim pras As Short = MsgBox("¡Quedará un registro almacenado de esta operación!" & vbCrLf & "¿Desea continuar con la eliminación?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Eliminar Base de Datos")
            If pras = 7 Then
                Exit Function
            End If


            ' The timer on avanced is enabled before dkill_dBase runs on DBGlobal, and success
            ' shows a system-modal message. Whether or not the drop succeeds, the branch continues
            ' to the log write, which keeps the record the prompt mentions.
            avanced.Timer1.Enabled = True
            If dkill_dBase(DBGlobal) = True Then
                MsgBox("Base de Datos Eliminada Satisfactoriamente", MsgBoxStyle.Information + MsgBoxStyle.SystemModal, "MySql DB")
            End If
        ElseIf CodEA = 27 Then
            nivel = "Funciones avanzadas de Base de Datos"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            ' Only Yes (6) opens the dialog. Unlike code 26, a No here still falls through to the
            ' log write, so a declined attempt is recorded.
            Dim opMDB As Short = MsgBox("¿Esta seguro que desea ingresar a esta función?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Avanzado de Base de Datos")
            If opMDB = 6 Then
                avanced.ShowDialog()
            End If
        ElseIf CodEA = 28 Then
            nivel = "Importar Base de datos desde archivo"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            Dim opMDB As Short = MsgBox("¿Esta seguro de realizar esta operación?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Importar Base de Datos")
            If opMDB = 6 Then
                ' ImportarBasetxt opens modelessly, so the log line is written right after the
                ' form appears, not after any import it performs.
                ImportarBasetxt.Show()
            End If
        ElseIf CodEA = 29 Then
            nivel = "Eliminar Deuda de cliente sin reflejar"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            HRespA = True
        ElseIf CodEA = 30 Then
            nivel = "Exportar Lista de Precios"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            HRespA = True
        ElseIf CodEA = 31 Then
            nivel = "Abrir gastos y servicios"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            HRespA = True
        ElseIf CodEA = 32 Then
            nivel = "Modificar Gastos y Servicios"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            HRespA = True
        ElseIf CodEA = 33 Then
            nivel = "Eliminar Gasto del listado"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            HRespA = True
        ElseIf CodEA = 34 Then
            nivel = "Productos de Servicios"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            iServicios.Show()
        ElseIf CodEA = 35 Then
            ' The label is built from MesoneroName, so the logged text follows whatever name that
            ' setting holds at call time.
            nivel = "Cambiar o Quitar " & MesoneroName.ToString

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            HRespA = True
        ElseIf CodEA = 36 Then
            nivel = "Aumentar Todos los precios"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            price.ShowDialog()
        ElseIf CodEA = 37 Then
            nivel = "Reportes generales"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            Reportes.Show()
        ElseIf CodEA = 38 Then
            nivel = "Libros de Venta, Compras y Resumen"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            ' The books form starts on the business date from the main window, with its period
            ' selector set to the month, before it is shown.
            Libros.date1.Text = main.lblfecaja.Text
            Libros.cmbmoving.Text = "Mes"
            Libros.Show()
        ElseIf CodEA = 39 Then
            nivel = "Modificar grupo de clientes"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            HRespA = True
        ElseIf CodEA = 40 Then
            nivel = "Grupo de clientes"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            grupos.Text = "Grupo de clientes"
            grupos.Show()
        ElseIf CodEA = 41 Then
            nivel = "Autorizar descuentos"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            HRespA = True
        ElseIf CodEA = 42 Then
            nivel = "Modificar o devolver productos en venta"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            HRespA = True
        ElseIf CodEA = 43 Then
            nivel = "Modificar codigo de producto o servicio"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            HRespA = True
        ElseIf CodEA = 44 Then
            nivel = "Mover o Cambiar Lugar en Mesas/Barras/Rapidas"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            HRespA = True
        ElseIf CodEA = 45 Then
            nivel = "Eliminar Servicio"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            HRespA = True
        ElseIf CodEA = 46 Then
            nivel = "Imprimir Lista de Cliente"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            HRespA = True
        ElseIf CodEA = 47 Then
            nivel = "Eliminar Cliente"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            HRespA = True
        ElseIf CodEA = 48 Then
            nivel = "Eliminar Vendedores"
            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            HRespA = True
        ElseIf CodEA = 49 Then
            nivel = "Ingresar a Sucursales"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            ' The Sucursales form serves two codes. Here the hint label is cleared and the plain
            ' title used, while code 54 sets a connect title and a double-click hint. The text set
            ' before ShowDialog is what tells the two modes apart on screen.
            Sucursales.lbldiga.Text = Nothing
            Sucursales.Text = "Sucursales"
            Sucursales.ShowDialog()
        ElseIf CodEA = 50 Then
            nivel = "Eliminar Sucursales"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            HRespA = True
        ElseIf CodEA = 51 Then
            nivel = "Imprimir Pre-Factura"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            HRespA = True
        ElseIf CodEA = 53 Then
            nivel = "Bancos, cuentas y conciliaciones"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            Bancos.Show()
        ElseIf CodEA = 54 Then
            nivel = "Conectar a Sucursales"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            ' This is the same form as code 49, prepared for picking a branch to connect to by
            ' double-click.
            Sucursales.Text = "Conectar a Sucursal"
            Sucursales.lbldiga.Text = "Haga doble click para seleccionar una sucursal"
            Sucursales.ShowDialog()
        ElseIf CodEA = 55 Then
            nivel = "Desaplicar una compra"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            HRespA = True
        ElseIf CodEA = 56 Then
            nivel = "Descomprometer productos"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            HRespA = True
        ElseIf CodEA = 57 Then
            nivel = "Administración de Recolección de Datos"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            scanpalm.Show()
        ElseIf CodEA = 58 Then
            nivel = "Eliminar Comisiones"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            HRespA = True
        ElseIf CodEA = 59 Then
            nivel = "Anular documento"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            HRespA = True
        ElseIf CodEA = 60 Then
            nivel = "Abrir ajuste mediante Listados de Productos"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            ' Within this function only ConfRut, Entradasinv, info, Devolucion, avanced, price,
            ' Sucursales and AjLista are shown with ShowDialog. For these, the log line waits
            ' until the form closes; all other forms are opened with Show.
            AjLista.ShowDialog()
        ElseIf CodEA = 61 Then
            nivel = "Pagar factura de proveedor"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            HRespA = True
        ElseIf CodEA = 62 Then
            nivel = "Modificar datos de proveedor"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            HRespA = True
        ElseIf CodEA = 63 Then
            nivel = "Retenciones"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            retener.Show()
        ElseIf CodEA = 64 Then
            nivel = "Realizar Copia de seguridad"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            HRespA = True
        ElseIf CodEA = 65 Then
            nivel = "Traslado manual a Sucursal"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            HRespA = True
        ElseIf CodEA = 68 Then
            nivel = "Agregar Nota de Debito"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            HRespA = True
        ElseIf CodEA = 69 Then
            nivel = "Eliminar activación Actual"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            HRespA = True
        ElseIf CodEA = 70 Then
            nivel = "Empleados"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            empleados.Show()
        ElseIf CodEA = 71 Then
            nivel = "Corregir Libros"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            HRespA = True
        ElseIf CodEA = 72 Then
            nivel = "Eliminar Cuenta"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            HRespA = True
        ElseIf CodEA = 73 Then
            nivel = "Eliminar Empleado"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            HRespA = True
        ElseIf CodEA = 74 Then
            nivel = "Reporte de Ganancias"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            HRespA = True
        ElseIf CodEA = 75 Then
            nivel = "Ingreso a por Cuentas Clientes y Proveedores"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            HRespA = True
        ElseIf CodEA = 76 Then
            nivel = "Finalizar el día"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            ' Ending the day is only approved here and carried out by the caller. Unlike code 4,
            ' this branch changes no date and does not stop the program.
            HRespA = True
        ElseIf CodEA = 77 Then
            nivel = "Soporte de Producto"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            HRespA = True
        ElseIf CodEA = 78 Then
            nivel = "Selección de Empresa"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            HRespA = True
        ElseIf CodEA = 79 Then
            nivel = "Agregar Nueva Empresa"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            HRespA = True
        ElseIf CodEA = 80 Then
            nivel = "Reporte de Ventas Consolidado por Empresas"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            RepCempresas.Show()
        ElseIf CodEA = 81 Then
            nivel = "Desbloquear Mesas o Barras"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            HRespA = True
        ElseIf CodEA = 83 Then
            nivel = "Movimiento de Cuenta Mes/Año anterior"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            HRespA = True
        ElseIf CodEA = 84 Then

        ElseIf CodEA = 89 Then
            ' Code 84, just above, has an empty branch: it checks no privilege, nivel stays empty
            ' and HRespA stays False, yet the log line below is still written.
            nivel = "Modificar datos de Equipo de Mobiliario"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            HRespA = True
        ElseIf CodEA = 90 Then
            nivel = "Eliminar datos de Equipo de Mobiliario"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            HRespA = True
        ElseIf CodEA = 91 Then
            nivel = "Ingresar en Equipos, inmuebles y Mobiliario"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            muebles.Show()
        ElseIf CodEA = 92 Then
            nivel = "Ingresar a retenciones de ISLR recibidas por ventas"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            RetIslr.Show()
        ElseIf CodEA = 93 Then
            nivel = "Eliminar retenciones de ISLR recibidas por ventas"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            HRespA = True
        ElseIf CodEA = 94 Then
            nivel = "Procesos de Producción"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            Produce.Show()
        ElseIf CodEA = 95 Then
            nivel = "Eliminar Formula de producción"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            HRespA = True
        ElseIf CodEA = 96 Then
            nivel = "Eliminar producción existente"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            HRespA = True
        ElseIf CodEA = 97 Then
            nivel = "Cupones de descuento"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            CuponOferta.Show()
        ElseIf CodEA = 98 Then
            nivel = "Eliminar cupón de descuento existente"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            HRespA = True
        ElseIf CodEA = 99 Then
            nivel = "Eliminar posible venta y ajustar sus productos - Consumo Propio"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            ' Flag-only branches like this one record the approval in the log even if the caller
            ' later cancels the operation, because the line is written here and not after the
            ' caller acts.
            HRespA = True
        ElseIf CodEA = 101 Then
            nivel = "Modificar Saldos de Efectivo"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            HRespA = True
        ElseIf CodEA = 102 Then
            nivel = "Balance Admnistrativo de empresa"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            HRespA = True
        ElseIf CodEA = 103 Then
            nivel = "Cambiar valor de tasa de camnio otras monedas"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            HRespA = True
        ElseIf CodEA = 107 Then
            nivel = "Modificar secuencia de Referencias de Gastos"

            If Not ValidarPrivilegios(CodEA) Then
                MsgBox("Acceso denegado a este usuario", MsgBoxStyle.Information, "Usuario no Autorizado")
                Exit Function
            End If

            ' Codes with no branch of their own fall out of the chain here the same way as 84.
            ' Nothing is checked or opened, and only the log line records the call.
            HRespA = True
        End If

        ' The log path joins the global root, the company folder, Cuentas\Log and the business
        ' date from its fourth character on, with slashes removed. For a label in dd/mm/yyyy form,
        ' Mid(...,4) gives mm/yyyy and Replace gives mmyyyy, so each month's calls are appended to
        ' their own file.
        Dim archilog As String = RGlobaL & Empfolder & "Cuentas\Log" & Replace(Mid(main.lblfecaja.Text, 4), "/", "") & ".log"
        ' RepoRtarXCosa receives the path and one line of tab-separated fields ending in a tab:
        ' business date, time of day, UserOnline, UsuarioDiario, YoSoy, the label with the
        ' caller's description in parentheses, and UsuarioWin. Both user names are written because
        ' they are held separately, and code 23 clears only the daily one.
        RepoRtarXCosa(archilog, main.lblfecaja.Text & vbTab & TimeOfDay & vbTab & UserOnline & vbTab & UsuarioDiario & vbTab & YoSoy & vbTab & nivel & "(" & edescribe & ")" & vbTab & UsuarioWin & vbTab)
    End Function

End Module
