' Fills the report list on the Reportes form with one of several fixed catalogs of available
' reports, chosen first by sel_cmd (0 for daily, 1 for monthly, any other number for a date
' range). Within the daily and monthly catalogs, a second choice picks a current-period list or a
' past-period list. That choice compares cmbmoving and date1 against the cash date shown in
' main.lblfecaja. Each row carries a visible title and image index, plus three hidden subitems: a
' numeric report code, a long description and a "1"/"0" flag. The selection labels are reset on
' every call, so date1, date2, cmbmoving and main.lblfecaja must already hold their values before
' the list is rebuilt.
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.Drawing.Printing.PrinterSettings

Imports JalvaFen.templates
Imports JalvaFen.functions
Imports JalvaFen.consultas

Partial Public Class Reportes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the list from scratch on each call and returns nothing. sel_cmd is a String but is
    ''' compared with the numbers 0 and 1, so Visual Basic converts it to a number first. "0" gives
    ''' the daily catalog, "1" the monthly one, and any other numeric text the range catalog. Text
    ''' that cannot be read as a number raises InvalidCastException before any row is added. Each
    ''' branch appends rows in a fixed order, so a row's position in the list is the same every time
    ''' for the same inputs.
    ''' </summary>
    Sub aReportes_List(ByVal sel_cmd As String)
        'Arranque
        lbltitulo.Text = "Ningún Reporte Seleccionado"
        ' The title, detail, privilege and location labels are reset together so that no earlier
        ' selection survives the rebuild; the integer 0 is stored as the text "0" in the last two.
        lbldetalla.Text = ""
        lblprivilegio.Text = 0
        lblloubica.Text = 0
        ' ListView.Clear removes the columns as well as the items, so the single column has to be
        ' added again below; because of this, repeated calls never stack up extra column headers.
        LvReportes.Clear()
        LvReportes.Items.Clear()
        ' Details view is what makes the column header and the grid lines appear; in the other
        ' views the column added below would not be drawn.
        LvReportes.GridLines = True
        LvReportes.View = View.Details
        ' Only one column exists, sized to the control's width at the moment of the call, so a
        ' later resize of the control does not widen it. The subitems each row receives at indexes
        ' 1 to 3 have no column of their own and are not drawn, but they stay readable through the
        ' item's SubItems collection.
        LvReportes.Columns.Add("Reportes Disponibles", LvReportes.Width, HorizontalAlignment.Left)

        'Listado
        If sel_cmd = 0 Then
            ' The branch caption is set before any row is built, so it changes even if a later
            ' step stops the branch.
            lblopciones.Text = "Reportes diarios"
            ' cnt must always equal Items.Count before each Add. The list starts empty after
            ' Clear, so Items.Add appends at index cnt and Items(cnt) addresses the row just
            ' added. For example, after three rows cnt is 3 and the fourth row lands at index 3.
            ' An Add without the matching increment would attach the next row's subitems to the
            ' wrong item.
            Dim cnt As Integer = 0

            ' Either the combo text "HOY" or a start date equal to the cash date selects the
            ' current-day list. The date test compares the two label texts as strings, so the same
            ' day written in two different formats does not match. Or evaluates both sides.
            If cmbmoving.Text = "HOY" Or date1.Text = main.lblfecaja.Text Then

                ' Row layout used throughout: title with image index 1, then subitems in the order
                ' code, description, flag. Title and description are free text; the code and flag
                ' are what distinguish rows with the same title across lists.
                LvReportes.Items.Add("Productos de Inventario Vendidos (Todos)", 1)
                ' The current-day list uses its own codes for the sales rows; the same title gets
                ' code 28 here and 1 in the past-day list below.
                LvReportes.Items(cnt).SubItems.Add(CStr(28))
                LvReportes.Items(cnt).SubItems.Add("Muestra el listado de los productos (Todos) vendidos y agrupados por cantidad")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                LvReportes.Items.Add("Productos de Inventario Vendidos (Solo Productos)", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(29))
                LvReportes.Items(cnt).SubItems.Add("Muestra el listado de los productos del Tipo (0-Productos) vendidos y agrupados por cantidad")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                LvReportes.Items.Add("Productos de Inventario Vendidos (Solo Compuestos)", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(31))
                LvReportes.Items(cnt).SubItems.Add("Muestra el listado de los productos del Tipo (1-Compuestos) vendidos y agrupados por cantidad")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                LvReportes.Items.Add("Productos de Inventario Vendidos (Solo Contornos)", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(15))
                LvReportes.Items(cnt).SubItems.Add("Muestra el listado de los productos del Tipo (3-Contornos) vendidos y agrupados por cantidad")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                LvReportes.Items.Add("Productos de Inventario Vendidos (Solo Materia Prima)", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(17))
                LvReportes.Items(cnt).SubItems.Add("Muestra el listado de los productos del Tipo (2-Materia Prima) vendidos y agrupados por cantidad")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                ' Service sales use code 53 here and 54 in the past-day list, following the same
                ' split as the inventory sales rows above.
                LvReportes.Items.Add("Productos de Servicios Vendidos", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(53))
                LvReportes.Items(cnt).SubItems.Add("Muestra el listado de todos los productos de Servicio (No Fisicos) vendidos agrupados por cantidad")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                ' Departments use code 19 here and 3 in the past-day list; the monthly lists use
                ' yet other codes (44 and 16) for the same title.
                LvReportes.Items.Add("Productos Vendidos por Departamentos", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(19))
                LvReportes.Items(cnt).SubItems.Add("Muestra los Totales y Cantidades Agrupadas por los Departamentos")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                ' Returns use code 30 here and 11 in the past-day list, and discarded services use
                ' 55 here and 56 there.
                LvReportes.Items.Add("Productos Reingresados al Inventario por Devoluciones", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(30))
                LvReportes.Items(cnt).SubItems.Add("Muestra un Reporte con los productos que se devolvieron al Inventario cuando se realizó Una Devolucón (Nota de Credito o por Anulación de Documento)")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                LvReportes.Items.Add("Servicios Descartados por Devolución o Anulación", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(55))
                LvReportes.Items(cnt).SubItems.Add("Muestra un Reporte con los Servicios que se Descartaron cuando se realizó Una Devolucón (Nota de Credito o por Anulación de Documento)")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                ' Codes 40 to 43 for the created, modified, stock-in and stock-out rows are the
                ' same in both daily lists, so these four rows are identical whichever daily list
                ' is shown.
                LvReportes.Items.Add("Productos de Inventario Creados Nuevos", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(40))
                LvReportes.Items(cnt).SubItems.Add("Reporte de Productos de Inventario que se Crearon en el periodo")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                LvReportes.Items.Add("Productos de Inventario con Modificaciones", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(41))
                LvReportes.Items(cnt).SubItems.Add("Reporte de Productos de Inventario que muestran modificaciones en sus Datos")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                LvReportes.Items.Add("Productos con Ingreso de Existencias al Inventario", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(42))
                LvReportes.Items(cnt).SubItems.Add("Reporte de Productos de Inventario que muestran Ingreso o aumento de existencias")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                LvReportes.Items.Add("Productos con Salidas de Existencias Inventario", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(43))
                LvReportes.Items(cnt).SubItems.Add("Reporte de Productos de Inventario que muestran Ajustes o Egreso de existencias")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                ' Codes 60 and 61 are shared by both daily lists, while both monthly lists use 58
                ' and 59 for the same two titles.
                LvReportes.Items.Add("Reporte de Entradas especiales (Otras Mondedas)", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(60))
                LvReportes.Items(cnt).SubItems.Add("Muestra el reporte con las entradas en pagos especiales (Otras monedas)")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                LvReportes.Items.Add("Reporte de Salidas especiales (Otras Mondedas)", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(61))
                LvReportes.Items(cnt).SubItems.Add("Muestra el reporte con las salidas en pagos especiales (Otras monedas)")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                ' The daily security report uses code 57 in both daily lists; the monthly lists
                ' use 25 with a description that does not mention a specific day.
                LvReportes.Items.Add("Informe de Seguridad", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(57))
                LvReportes.Items(cnt).SubItems.Add("Muestra todos los accesos de los usuarios registrados y los parametros que afectaron en un día específico")
                LvReportes.Items(cnt).SubItems.Add("1")
                ' The current-day list ends with 16 rows and cnt at 16; the final increment is not
                ' read again.
                cnt = cnt + 1

            Else

                ' Past-day list, used when neither the combo text nor the start date points at the
                ' cash date; it has 23 rows.
                LvReportes.Items.Add("Productos de Inventario Vendidos (Todos)", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(1))
                LvReportes.Items(cnt).SubItems.Add("Muestra el listado de los productos (Todos) vendidos y agrupados por cantidad")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                LvReportes.Items.Add("Productos de Inventario Vendidos (Solo Productos)", 1)
                ' Codes are written both as literal strings and through CStr on integers; both
                ' store the same digit text, so either form can be used when adding a row.
                LvReportes.Items(cnt).SubItems.Add("2")
                LvReportes.Items(cnt).SubItems.Add("Muestra el listado de los productos del Tipo (0-Productos) vendidos y agrupados por cantidad")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                LvReportes.Items.Add("Productos de Inventario Vendidos (Solo Compuestos)", 1)
                LvReportes.Items(cnt).SubItems.Add("4")
                LvReportes.Items(cnt).SubItems.Add("Muestra el listado de los productos del Tipo (1-Compuestos) vendidos y agrupados por cantidad")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                LvReportes.Items.Add("Productos de Inventario Vendidos (Solo Contornos)", 1)
                LvReportes.Items(cnt).SubItems.Add("6")
                LvReportes.Items(cnt).SubItems.Add("Muestra el listado de los productos del Tipo (3-Contornos) vendidos y agrupados por cantidad")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                LvReportes.Items.Add("Productos de Inventario Vendidos (Solo Materia Prima)", 1)
                LvReportes.Items(cnt).SubItems.Add("12")
                LvReportes.Items(cnt).SubItems.Add("Muestra el listado de los productos del Tipo (2-Materia Prima) vendidos y agrupados por cantidad")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                LvReportes.Items.Add("Productos de Servicios Vendidos", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(54))
                LvReportes.Items(cnt).SubItems.Add("Muestra el listado de todos los productos de Servicio (No Fisicos) vendidos agrupados por cantidad")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                LvReportes.Items.Add("Productos Vendidos por Departamentos", 1)
                LvReportes.Items(cnt).SubItems.Add("3")
                LvReportes.Items(cnt).SubItems.Add("Muestra los Totales y Cantidades Agrupadas por los Departamentos")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                ' Suppliers, best sellers, items removed from tables, sales by document, sales by
                ' seller, profit and inventory-to-date appear only in this past-day list, not in
                ' the current-day one.
                LvReportes.Items.Add("Productos Vendidos por Proveedores", 1)
                LvReportes.Items(cnt).SubItems.Add("5")
                LvReportes.Items(cnt).SubItems.Add("Muestra los Totales y Cantidades Agrupadas por Proveedores")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                LvReportes.Items.Add("Productos mas Vendidos", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(50))
                LvReportes.Items(cnt).SubItems.Add("Muestra un Reporte con los Productos vendidos en mayor cantidad organizados de mayor a menor")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                LvReportes.Items.Add("Productos o Servicios Removidos o Devueltos desde Mesas/Barras", 1)
                LvReportes.Items(cnt).SubItems.Add("7")
                LvReportes.Items(cnt).SubItems.Add("Muestra el listado de productos y Servicios Removidos o Devueltos desde Mesas/Barras (Que No se Facturaron)")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1


                ' Uses image index 3 and flag "0". Together with the profit row below, these are
                ' the only daily rows whose flag is "0"; every other row built in this method has
                ' image 1 and flag "1".
                LvReportes.Items.Add("Reporte de Ventas por Documentos", 3)
                LvReportes.Items(cnt).SubItems.Add("8")
                LvReportes.Items(cnt).SubItems.Add("Muestra Todos los tipos de Documentos en el rango seleccionado")
                LvReportes.Items(cnt).SubItems.Add("0")
                cnt = cnt + 1

                LvReportes.Items.Add("Productos y Servicios Vendidos Discriminado por Vendedores", 1)
                LvReportes.Items(cnt).SubItems.Add("9")
                LvReportes.Items(cnt).SubItems.Add("Muestra Totales y Cantidades de Productos y Servicios Discrimindados por Vendedores")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                ' Image index 0 with flag "0" is used only for the profit row, here and in the
                ' past-month list.
                LvReportes.Items.Add("Reporte de Ganancias por Ventas", 0)
                LvReportes.Items(cnt).SubItems.Add("10")
                LvReportes.Items(cnt).SubItems.Add("Muestra un Reporte Detallado especificando la ganancia del Total Restando (Costos + Impuestos)")
                LvReportes.Items(cnt).SubItems.Add("0")
                cnt = cnt + 1

                LvReportes.Items.Add("Productos Reingresados al Inventario por Devoluciones", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(11))
                LvReportes.Items(cnt).SubItems.Add("Muestra un Reporte con los productos que se devolvieron al Inventario cuando se realizó Una Devolucón (Nota de Credito o por Anulación de Documento)")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                LvReportes.Items.Add("Servicios Descartados por Devolución o Anulación", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(56))
                LvReportes.Items(cnt).SubItems.Add("Muestra un Reporte con los Servicios que se Descartaron cuando se realizó Una Devolucón (Nota de Credito o por Anulación de Documento)")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                LvReportes.Items.Add("Productos de Inventario Creados Nuevos", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(40))
                LvReportes.Items(cnt).SubItems.Add("Reporte de Productos de Inventario que se Crearon en el periodo")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                LvReportes.Items.Add("Productos de Inventario con Modificaciones", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(41))
                LvReportes.Items(cnt).SubItems.Add("Reporte de Productos de Inventario que muestran modificaciones en sus Datos")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                LvReportes.Items.Add("Productos con Ingreso de Existencias al Inventario", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(42))
                LvReportes.Items(cnt).SubItems.Add("Reporte de Productos de Inventario que muestran Ingreso o aumento de existencias")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                LvReportes.Items.Add("Productos con Salidas de Existencias Inventario", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(43))
                LvReportes.Items(cnt).SubItems.Add("Reporte de Productos de Inventario que muestran Ajustes o Egreso de existencias")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                ' Code 49 appears only here, so the inventory-to-date report is offered only for
                ' past single days.
                LvReportes.Items.Add("Inventario de Productos a la Fecha", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(49))
                LvReportes.Items(cnt).SubItems.Add("Reporte de Movimiento de Inventario Especificando detalle de Inventarios al dia seleccionado")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                LvReportes.Items.Add("Reporte de Entradas especiales (Otras Mondedas)", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(60))
                LvReportes.Items(cnt).SubItems.Add("Muestra el reporte con las entradas en pagos especiales (Otras monedas)")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                LvReportes.Items.Add("Reporte de Salidas especiales (Otras Mondedas)", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(61))
                LvReportes.Items(cnt).SubItems.Add("Muestra el reporte con las salidas en pagos especiales (Otras monedas)")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                ' The past-day list ends with 23 rows and cnt at 23.
                LvReportes.Items.Add("Informe de Seguridad", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(57))
                LvReportes.Items(cnt).SubItems.Add("Muestra todos los accesos de los usuarios registrados y los parametros que afectaron en un día específico")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1
            End If

            'Cada Mes
        ElseIf sel_cmd = 1 Then
            lblopciones.Text = "Reportes Mensuales"
            ' Each branch declares its own cnt inside its block, so the counters never share a
            ' value between branches.
            Dim cnt As Integer = 0

            ' Assigning the label texts to Date variables converts them using the current culture.
            ' Text that cannot be read as a date raises InvalidCastException after the caption is
            ' set but before any row is added.
            Dim dat1 As Date = date1.Text
            Dim dat2 As Date = main.lblfecaja.Text

            ' Month and year are both checked, so the same month of a different year falls to the
            ' past-month list. For example, a start date in month 3 with a cash date in month 3 of
            ' the same year gives the current-month list. A start date in month 3 of the previous
            ' year does not.
            If cmbmoving.Text = "MES ACTUAL" Or (dat1.Month = dat2.Month And dat1.Year = dat2.Year) Then
                ' Five rows change code between the monthly lists: 26/13, 27/14, 51/52, 44/16 and
                ' 45/18 for current/past month.
                LvReportes.Items.Add("Inventario de Productos (Entradas, Salidas y Ajustes)", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(26))
                LvReportes.Items(cnt).SubItems.Add("Reporte de Movimiento de Inventario Especificando detalle de Inventarios desde el Inicio al Fin del mes")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                LvReportes.Items.Add("Inventario de Productos Compuestos (Entradas, Salidas y Ajustes)", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(27))
                LvReportes.Items(cnt).SubItems.Add("Reporte de Movimiento de Inventario (Solo Productos Compuestos) Especificando detalle de Inventarios desde el Inicio al Fin del mes")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                LvReportes.Items.Add("Inventario de Productos involucrados en Producciones", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(51))
                LvReportes.Items(cnt).SubItems.Add("Reporte de Movimiento de productos de Inventarios involucrados en procesos de producciones")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                LvReportes.Items.Add("Productos Vendidos por Departamentos", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(44))
                LvReportes.Items(cnt).SubItems.Add("Muestra los Totales y Cantidades Agrupadas por los Departamentos")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                LvReportes.Items.Add("Productos Vendidos por Proveedores", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(45))
                LvReportes.Items(cnt).SubItems.Add("Muestra los Totales y Cantidades Agrupadas por Proveedores")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                ' Codes 24 and 25 are the same in both monthly lists, as are 36 to 39, 46 to 48,
                ' 58 and 59.
                LvReportes.Items.Add("Libros (Ventas, Compras, Resumen)", 1)
                LvReportes.Items(cnt).SubItems.Add("24")
                LvReportes.Items(cnt).SubItems.Add("Muestra el Modulo con los Libros de ventas, compras y resumen del periodo")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                LvReportes.Items.Add("Informe de Seguridad", 1)
                LvReportes.Items(cnt).SubItems.Add("25")
                LvReportes.Items(cnt).SubItems.Add("Muestra todos los accesos de los usuarios registrados y los parametros que afectaron")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                ' The monthly lists give the created, modified, stock-in and stock-out rows codes
                ' 36 to 39, while the daily lists use 40 to 43 for the same titles.
                LvReportes.Items.Add("Productos de Inventario Creados Nuevos", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(36))
                LvReportes.Items(cnt).SubItems.Add("Reporte de Productos de Inventario que se Crearon en el periodo")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                LvReportes.Items.Add("Productos de Inventario con Modificaciones", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(37))
                LvReportes.Items(cnt).SubItems.Add("Reporte de Productos de Inventario que muestran modificaciones en sus Datos")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                LvReportes.Items.Add("Productos con Ingreso de Existencias al Inventario", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(38))
                LvReportes.Items(cnt).SubItems.Add("Reporte de Productos de Inventario que muestran Ingreso o aumento de existencias")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                LvReportes.Items.Add("Productos con Salidas de Existencias Inventario", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(39))
                LvReportes.Items(cnt).SubItems.Add("Reporte de Productos de Inventario que muestran Ajustes o Egreso de existencias")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                ' Codes 46 to 48 (management summary and the two cheque listings) are offered only
                ' in the monthly lists.
                LvReportes.Items.Add("Reporte Administrativo Gerencial Resumido", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(46))
                LvReportes.Items(cnt).SubItems.Add("Resumen con todos los detalles de ventas, compras e inventarios asi como cuentas pendientes o pagadas en el periodo seleccionado")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                LvReportes.Items.Add("Listado de Cheques Recibidos", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(47))
                LvReportes.Items(cnt).SubItems.Add("Listado de cheques recibidos en el periodo seleccionado")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                LvReportes.Items.Add("Listado de Cheques Emitidos", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(48))
                LvReportes.Items(cnt).SubItems.Add("Listado de cheques emitidos en el periodo seleccionado")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                LvReportes.Items.Add("Reporte de Entradas especiales (Otras Mondedas)", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(58))
                LvReportes.Items(cnt).SubItems.Add("Muestra el reporte con las entradas en pagos especiales (Otras monedas)")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                LvReportes.Items.Add("Reporte de Salidas especiales (Otras Mondedas)", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(59))
                LvReportes.Items(cnt).SubItems.Add("Muestra el reporte con las salidas en pagos especiales (Otras monedas)")
                LvReportes.Items(cnt).SubItems.Add("1")
                ' The current-month list ends with 16 rows and cnt at 16.
                cnt = cnt + 1

            Else
                ' Past-month list; it has 21 rows.
                LvReportes.Items.Add("Inventario de Productos (Entradas, Salidas y Ajustes)", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(13))
                LvReportes.Items(cnt).SubItems.Add("Reporte de Movimiento de Inventario Especificando detalle de Inventarios desde el Inicio al Fin del mes")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                LvReportes.Items.Add("Inventario de Productos Compuestos (Entradas, Salidas y Ajustes)", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(14))
                LvReportes.Items(cnt).SubItems.Add("Reporte de Movimiento de Inventario (Solo Productos Compuestos) Especificando detalle de Inventarios desde el Inicio al Fin del mes")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                LvReportes.Items.Add("Inventario de Productos involucrados en Producciones", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(52))
                LvReportes.Items(cnt).SubItems.Add("Reporte de Movimiento de productos de Inventarios involucrados en procesos de producciones")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                LvReportes.Items.Add("Productos Vendidos por Departamentos", 1)
                LvReportes.Items(cnt).SubItems.Add("16")
                LvReportes.Items(cnt).SubItems.Add("Muestra los Totales y Cantidades Agrupadas por los Departamentos")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                LvReportes.Items.Add("Productos Vendidos por Proveedores", 1)
                LvReportes.Items(cnt).SubItems.Add("18")
                LvReportes.Items(cnt).SubItems.Add("Muestra los Totales y Cantidades Agrupadas por Proveedores")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                ' Removed items, sales by document, profit, best sellers and unsold products
                ' (codes 20, 21, 22, 23 and 32) appear only in this past-month list.
                LvReportes.Items.Add("Productos o Servicios Removidos o Devueltos desde Mesas/Barras", 1)
                LvReportes.Items(cnt).SubItems.Add("20")
                LvReportes.Items(cnt).SubItems.Add("Muestra el listado de productos y Servicios Removidos o Devueltos desde la ventana de Mesas/Barras (Que No se Facturaron)")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1


                ' Same image 3 and flag "0" pairing as the daily sales-by-document row, with its
                ' own code 21.
                LvReportes.Items.Add("Reporte de Ventas por Documentos", 3)
                LvReportes.Items(cnt).SubItems.Add("21")
                LvReportes.Items(cnt).SubItems.Add("Muestra Todos los tipos de Documentos en el rango seleccionado")
                LvReportes.Items(cnt).SubItems.Add("0")
                cnt = cnt + 1

                ' Same image 0 and flag "0" pairing as the daily profit row, with its own code 22.
                LvReportes.Items.Add("Reporte de Ganancias por Ventas", 0)
                LvReportes.Items(cnt).SubItems.Add("22")
                LvReportes.Items(cnt).SubItems.Add("Muestra un Reporte Detallado especificando la ganancia del Total Restando (Costos + Impuestos)")
                LvReportes.Items(cnt).SubItems.Add("0")
                cnt = cnt + 1

                LvReportes.Items.Add("Productos mas Vendidos", 1)
                LvReportes.Items(cnt).SubItems.Add("23")
                LvReportes.Items(cnt).SubItems.Add("Muestra un Reporte con los Productos vendidos en mayor cantidad organizados de mayor a menor")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                LvReportes.Items.Add("Productos que No se Vendieron en el Periodo", 1)
                LvReportes.Items(cnt).SubItems.Add("32")
                LvReportes.Items(cnt).SubItems.Add("Muestra un Reporte con los Productos vendidos en mayor cantidad organizados de mayor a menor")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                LvReportes.Items.Add("Libros (Ventas, Compras, Resumen)", 1)
                LvReportes.Items(cnt).SubItems.Add("24")
                LvReportes.Items(cnt).SubItems.Add("Muestra el Modulo con los Libros de ventas, compras y resumen del periodo")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                LvReportes.Items.Add("Informe de Seguridad", 1)
                LvReportes.Items(cnt).SubItems.Add("25")
                LvReportes.Items(cnt).SubItems.Add("Muestra todos los accesos de los usuarios registrados y los parametros que afectaron")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                LvReportes.Items.Add("Productos de Inventario Creados Nuevos", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(36))
                LvReportes.Items(cnt).SubItems.Add("Reporte de Productos de Inventario que se Crearon en el periodo")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                LvReportes.Items.Add("Productos de Inventario con Modificaciones", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(37))
                LvReportes.Items(cnt).SubItems.Add("Reporte de Productos de Inventario que muestran modificaciones en sus Datos")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                LvReportes.Items.Add("Productos con Ingreso de Existencias al Inventario", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(38))
                LvReportes.Items(cnt).SubItems.Add("Reporte de Productos de Inventario que muestran Ingreso o aumento de existencias")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                LvReportes.Items.Add("Productos con Salidas de Existencias Inventario", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(39))
                LvReportes.Items(cnt).SubItems.Add("Reporte de Productos de Inventario que muestran Ajustes o Egreso de existencias")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                LvReportes.Items.Add("Reporte Administrativo Gerencial Resumido", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(46))
                LvReportes.Items(cnt).SubItems.Add("Resumen con todos los detalles de ventas, compras e inventarios asi como cuentas pendientes o pagadas en el periodo seleccionado")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                LvReportes.Items.Add("Listado de Cheques Recibidos", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(47))
                LvReportes.Items(cnt).SubItems.Add("Listado de cheques recibidos en el periodo seleccionado")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                LvReportes.Items.Add("Listado de Cheques Emitidos", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(48))
                LvReportes.Items(cnt).SubItems.Add("Listado de cheques emitidos en el periodo seleccionado")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                LvReportes.Items.Add("Reporte de Entradas especiales (Otras Mondedas)", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(58))
                LvReportes.Items(cnt).SubItems.Add("Muestra el reporte con las entradas en pagos especiales (Otras monedas)")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                LvReportes.Items.Add("Reporte de Salidas especiales (Otras Mondedas)", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(59))
                LvReportes.Items(cnt).SubItems.Add("Muestra el reporte con las salidas en pagos especiales (Otras monedas)")
                LvReportes.Items(cnt).SubItems.Add("1")
                ' The past-month list ends with 21 rows and cnt at 21.
                cnt = cnt + 1
            End If




            'Por Rangos
        Else
            ' Set even when the range is refused below, so the caption can show the range mode
            ' over an empty list.
            lblopciones.Text = "Reportes por Rango"
            Dim cnt As Integer = 0

            ' All three label texts are converted to Date here; any unparseable text raises
            ' InvalidCastException before the check below runs.
            Dim dat1 As Date = date1.Text
            Dim dat3 As Date = date2.Text
            Dim dat2 As Date = main.lblfecaja.Text

            ' Unlike the daily test, this compares Date values, so the same day in different text
            ' formats still counts as equal. Only a start equal to the cash date is refused. In
            ' that case the message is shown and the list keeps just its header column, with the
            ' labels reset at the top.
            If dat1 = dat2 Then
                MsgBox("¡No puede Preparar un Rango Iniciando Hoy!", MsgBoxStyle.Exclamation, "Parametros Incorrectos")
            Else
                ' The range list has three rows with codes 33 to 35, which are used nowhere else
                ' in this method; all three have image 1 and flag "1".
                LvReportes.Items.Add("Productos de Inventario Vendidos (exhaustivo)", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(33))
                LvReportes.Items(cnt).SubItems.Add("roperos una lista de productos (de Inventario) vendidos y los agrupa por cantidades en un rango específico (Revisando uno a uno los Documentos)")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                LvReportes.Items.Add("Productos de Servicios Vendidos (exhaustivo)", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(34))
                LvReportes.Items(cnt).SubItems.Add("roperos una lista de Servicios (NO INVENTARIO) vendidos y los agrupa por cantidades en un rango específico (Revisando uno a uno los Documentos)")
                LvReportes.Items(cnt).SubItems.Add("1")
                cnt = cnt + 1

                LvReportes.Items.Add("Productos Inv. Vendidos Diferentes Precios", 1)
                LvReportes.Items(cnt).SubItems.Add(CStr(35))
                LvReportes.Items(cnt).SubItems.Add("roperos una lista de productos (de Inventario) vendidos y los agrupa por cantidades y diferentes precios en un rango específico (Revisando uno a uno los Documentos)")
                LvReportes.Items(cnt).SubItems.Add("1")
                ' The range list ends with 3 rows and cnt at 3.
                cnt = cnt + 1
            End If
        End If

    End Sub

End Class
