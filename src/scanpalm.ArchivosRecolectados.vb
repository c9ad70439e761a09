' Lists the collected ".csa" files whose names start with "Pro" in the TempRuta folder, loads each
' semicolon-separated file into the db2 grid, and merges them into inventory adjustments. The
' location comes from the label lblubicac and the field EllugarGeti, both filled while a file
' loads. The start button loads every listed file in turn and checks that its location matches the
' current one. It queries the general inventory once, on the first entry, and calls SupPrepara for
' each matching file. ToAplic then applies one product's difference, and the inpross flag blocks
' closing the form while an operation runs.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.IO

Partial Public Class scanpalm
    Inherits System.Windows.Forms.Form

    Private Sub RegresarAVentasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegresarAVentasToolStripMenuItem.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Applies one product's difference. A shortage (CantFaltan &gt; 0) is sent to
    ''' stock.Set_AutoconsumoProducts, which succeeds only when it returns 1. Otherwise the surplus
    ''' is added to the location column, to the entry count and to the entry total, and is then
    ''' logged as "Entrada x Ajuste".
    ''' </summary>
    Private Function ToAplic(ByVal laidenti As String, ByVal CantSobran As Double, ByVal TotalSobra As Double, ByVal CantFaltan As Double, ByVal TotalFalta As Double) As Boolean

        Dim ResultColocar As Integer
        If CantFaltan > 0 Then
            ' Maps the location label to a code: "Deposito 2" becomes "D2", and any label other
            ' than the three depots stays "EX".
            Dim Ubicaria As String = "EX"
            If lblubicac.Text = "Deposito 1" Then
                Ubicaria = "D1"
            ElseIf lblubicac.Text = "Deposito 2" Then
                Ubicaria = "D2"
            ElseIf lblubicac.Text = "Deposito 3" Then
                Ubicaria = "D3"
            End If
            Dim mystock As stock = New stock()
            ResultColocar = mystock.Set_AutoconsumoProducts(laidenti, CantFaltan, TotalFalta, Ubicaria, "0")
            If ResultColocar = 1 Then
                Return True
            Else
                Return False
            End If

        Else
            ' The expression is concatenated into the SQL, so "Deposito 1" with a surplus of 1.5
            ' produces "pdeposito1=pdeposito1+1.5".
            Dim Garitem As String = "pexiste=pexiste"
            If lblubicac.Text = "Deposito 1" Then
                Garitem = "pdeposito1=pdeposito1"
            ElseIf lblubicac.Text = "Deposito 2" Then
                Garitem = "pdeposito2=pdeposito2"
            ElseIf lblubicac.Text = "Deposito 3" Then
                Garitem = "pdeposito3=pdeposito3"
            End If

            ' Replace turns a decimal comma into a point, so a value shown as "1,5" becomes the
            ' SQL literal 1.5.
            If CrearVarios("UPDATE productos SET " & Garitem & "+" & Replace(CantSobran, ",", ".") _
                           & ",pentradasx=pentradasx+" & Replace(CantSobran, ",", ".") _
                           & ",ptotalentradas=ptotalentradas+" & Replace(TotalSobra, ",", ".") _
                           & " WHERE pcode ='" & MySqlHelper.EscapeString(If(laidenti, "")) & "';") Then
                ' The history entry is saved only after the update reports success.
                modMaster.Hist_comprasSave(main.lblfecaja.Text, "", "Entrada x Ajuste ", CantSobran, TotalSobra, 0, 0, laidenti)
                Return True
            Else
                Return False
            End If
        End If

    End Function

    Private Sub scanpalm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' While inpross is set, closing is cancelled so that an operation is not cut off partway.
        If inpross Then
            MsgBox("¡No puede cerrar, hasta finalizar la operación!", MsgBoxStyle.Exclamation, "Salir del Módulo")
            e.Cancel = True
        Else
            Me.Dispose()
        End If
    End Sub

    Private Sub scanpalm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblfuncion.BackColor = MyColorDordaBex
        Me.Text = "Administrador de Datos Recolectados"
        ' mostrarFiles must run before the check below, because it fills lblfilesgetis, which
        ' enables the start button.
        mostrarFiles(TempRuta)
        Me.Location = New Point(4, 7)
        If Val(lblfilesgetis.Text) > 0 Then tlstar.Enabled = True
        PrepdatamainInicia()
        ListarHistorico()
    End Sub

    ''' <summary>
    ''' Creates the folder if it is missing. A file such as "Pro01.csa" is listed, while "Cli01.csa"
    ''' is skipped. On an error the count shows only the files added before the failure.
    ''' </summary>
    Sub mostrarFiles(ByVal dataChet As String)
        list1.Items.Clear()
        Try
            If Not My.Computer.FileSystem.DirectoryExists(dataChet) Then
                My.Computer.FileSystem.CreateDirectory(dataChet)
            End If
            Dim cuenta As Integer = 0

            For Each iten As String In My.Computer.FileSystem.GetFiles(dataChet, FileIO.SearchOption.SearchTopLevelOnly, "*.csa")
                Dim lafiles As FileInfo = New FileInfo(iten)
                If Microsoft.VisualBasic.Left(lafiles.Name, 3) = "Pro" Then
                    list1.Items.Add(lafiles.Name)
                End If
            Next
            lblfilesgetis.Text = list1.Items.Count
            lblfuncion.Text = "Encontrados " & lblfilesgetis.Text & " Archivos de Recolección para procesar..... "
        Catch ex As Exception
            lblfilesgetis.Text = list1.Items.Count
            lblfuncion.Text = "Error al leer la carpeta de Recolección: " & ex.Message
        End Try
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        modMaster.showhelp1("adminrecolect", "")
    End Sub


    Private Sub list1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles list1.SelectedIndexChanged
        ' The selected name is appended directly to TempRuta, so the path is correct only if
        ' TempRuta already ends with a separator.
        If CargarDattaFiles(TempRuta & list1.SelectedItem) Then
            lblnfilet.Text = list1.SelectedItem
            TabControl1.SelectTab(1)
        Else
            MsgBox("¡Archivo no encontrado!", MsgBoxStyle.Exclamation, "Error al recuperar archivo")
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the seven grid columns and clears the rows on every call. Suma_TotalProds therefore
    ''' shows zeros until the file is read. It returns False if the file is missing or if any line
    ''' raises an error, such as a line with fewer than seven fields.
    ''' </summary>
    Private Function CargarDattaFiles(ByVal nfilen) As Boolean


        db2.Columns.Clear()
        db2.Columns.Add(0, "Código")
        db2.Columns.Add(1, "Producto")
        db2.Columns.Add(2, "Recolectado")
        db2.Columns.Add(3, "ID Dep.")
        db2.Columns.Add(4, "ID S-Dep.")
        db2.Columns.Add(5, "Ubicación")
        db2.Columns.Add(6, "Extras")

        'Establezco el ancho de las columnas
        db2.Columns(0).Width = 100
        db2.Columns(1).Width = 250
        db2.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db2.Rows.Clear()

        Suma_TotalProds()


        Dim laRutacompl As String = nfilen

        If Not My.Computer.FileSystem.FileExists(laRutacompl) Then
            Return False
        End If

        Try

            FileOpen(1, laRutacompl, OpenMode.Input)
            Dim pa() As String
            Do While Not EOF(1)
                ReDim pa(8)
                pa = Split(LineInput(1), ";")
                ' The location is taken from field 5 only while none is set, so the first file
                ' read decides it for the later files.
                If lblubicac.Text = "Sin Ubicación" Then
                    DevUbica(Val(pa(5)))
                End If
                ' Each line overwrites this value, so the last line's location is the one tested
                ' by the start button.
                EllugarGeti = Val(pa(5))
                db2.Rows.Add(pa(0), pa(1), pa(2), pa(3), pa(4), pa(5), pa(6))
            Loop

            ' Close #1.  
            FileClose(1)
            Suma_TotalProds()
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        Finally
            FileClose(1)
        End Try
    End Function
    ''' <summary>
    ''' Turns a location id into the label: 1, 2 and 3 become the matching depot, and any other
    ''' value, including 0, becomes "Existencia Local".
    ''' </summary>
    Private Sub DevUbica(ByVal ilo As Int16)
        If ilo = 1 Then
            lblubicac.Text = "Deposito 1"
        ElseIf ilo = 2 Then
            lblubicac.Text = "Deposito 2"
        ElseIf ilo = 3 Then
            lblubicac.Text = "Deposito 3"
        Else
            lblubicac.Text = "Existencia Local"
        End If

    End Sub
    ''' <summary>
    ''' Adds up only the numeric values in the "Recolectado" column, so "2", "x" and "3" give 5. It
    ''' also shows the row count and the formatted sum.
    ''' </summary>
    Private Sub Suma_TotalProds()
        Dim TotalCant As Double
        For Na As Integer = 0 To db2.Rows.Count() - 1
            If IsNumeric(db2.Item(2, Na).Value) Then
                TotalCant += db2.Item(2, Na).Value
            End If
        Next


        lblitemmax.Text = db2.RowCount
        lbltotalcant.Text = My_Formati(TotalCant, 3, 1)
    End Sub


    Private Sub tlstar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlstar.Click
        Dim respo As Int16 = MsgBox("¿Desea vincular los " & lblfilesgetis.Text & " Archivos Recolectados previamente?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Iniciar Conversión/fusión de Archivos")
        If respo = MsgBoxResult.No Then
            Exit Sub
        End If
        TabControl1.SelectTab(0)
        Dim CuentaComp As Integer = 0
        Dim CuentaLoaded As Integer = 0
        lblfuncion.Text = "Preparando Procesos..... "
        li1.Text = "Sin Resultados aun"
        ' Each result label's Tag is reset to 0 along with its text before a new run.
        li1.Tag = 0
        li2.Text = "Sin Resultados aun"
        li2.Tag = 0
        li3.Text = "Sin Resultados aun"
        li3.Tag = 0
        li4.Text = "Sin Resultados aun"
        li4.Tag = 0
        dbresult.Rows.Clear()
        Dim a As Integer
        For a = 0 To list1.Items.Count() - 1
            If CargarDattaFiles(TempRuta & list1.Items.Item(a)) Then
                lblnfilet.Text = list1.Items.Item(a)
                Dim noUbic As Boolean = False
                ' A file is rejected when its last line's location id differs from the current
                ' label. "Existencia Local" expects id 0.
                If lblubicac.Text = "Deposito 1" And EllugarGeti <> 1 Then
                    noUbic = True
                    CuentaComp += 1
                ElseIf lblubicac.Text = "Deposito 2" And EllugarGeti <> 2 Then
                    noUbic = True
                ElseIf lblubicac.Text = "Deposito 3" And EllugarGeti <> 3 Then
                    noUbic = True
                ElseIf lblubicac.Text = "Existencia Local" And EllugarGeti <> 0 Then
                    noUbic = True
                End If
                Dim islakbre As Boolean = False
                If a = 0 Then
                    ' The general inventory is loaded once, inside the iteration for index 0,
                    ' before that file's SupPrepara. A failure stops the loop.
                    If Not CargarDataMainAll() Then
                        MsgBox("¡No se pudo Consultar el inventario general!", MsgBoxStyle.Exclamation, "Error al consultar la fuente de Datos")
                        islakbre = True
                        Exit For
                    End If
                End If
                If noUbic Then
                    CuentaComp += 1
                    MsgBox("¡El archivo " & list1.Items.Item(a) & ", No tiene la misma ubicación de " & lblubicac.Text & "!")
                Else
                    If SupPrepara() Then CuentaLoaded += 1
                End If
            End If
        Next
        Sumar_AllTotalProds()
        ' After a loop that completes, a equals the item count. Success therefore needs every file
        ' to load, match the location and pass SupPrepara, and an empty list counts as an error.
        If CuentaLoaded = a And a > 0 Then
            MsgBox("¡Se procesaron todos los archivos de Recolección Satisfactoriamente!", MsgBoxStyle.Information, "Proceso Satisfactorio")
            tlaplicar.Enabled = True
            tlcancel.Enabled = True
            tlstar.Enabled = False
            Pb1.Maximum = 100
            Pb1.Value = 100
            lblfuncion.Text = "Se procesaron los archivos y se reconocieron " & lblitcontb.Text & " de " & lblmaxitemsl.Text & " Productos para modificar"
        Else
            MsgBox("¡Error al procesar los archivos de recolección!", MsgBoxStyle.Exclamation, "Error al recuperar")
            lblfuncion.Text = "Error al procesar las revisiones"
        End If
        itishistoric = False
    End Sub

End Class
