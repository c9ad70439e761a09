''' <summary>
''' Operator shift window (Dia › Iniciar Operador, Menu de Operadores, Finalizar Operador). Label1
''' holds the shift's operator, Label2 its start time and Label4 its business date; Seguridad(22)
''' writes them when a new operator starts and reads Label1 as the previous one, so they are
''' kept (turno) for the next window until the program ends. AbrirInfO fills db1 with what the
''' operator took on this station that day, one row per payment medium, which the fiscal
''' printers print as the operator report (fiscales.Set_CierreOperador) together with
''' lbltotalventa and txtcaja, the cash the operator counts in the drawer.
''' </summary>
Public Class info
    ''' <summary>
    ''' Operator, start time and date of the last shift shown (Label1, Label2, Label4).
    ''' </summary>
    Private Shared turno() As String = {"", "", ""}

    Private Sub info_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        turno = {Label1.Text, Label2.Text, Label4.Text}
        Me.Dispose()
    End Sub

    Private Sub info_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label3.BackColor = MyColorDordaBex
    End Sub

    Private Sub info_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Seguridad(22) changes the labels between AbrirInfO and ShowDialog, so the figures are
        ' read again for the operator that is shown.
        If Me.Visible Then AbrirInfO()
    End Sub

    ''' <summary>
    ''' Reads the sales of the shift in Label1/Label4 (with no shift, the current operator on the
    ''' business date) into db1, lbltotalventa and txtcaja.
    ''' </summary>
    Friend Sub AbrirInfO()
        If Label1.Text = "" Then
            Label1.Text = turno(0) : Label2.Text = turno(1) : Label4.Text = turno(2)
        End If
        Dim operador As String = If(Label1.Text = "", UsuarioDiario & "", Label1.Text)
        Dim fecha As String = If(Label4.Text = "", main.lblfecaja.Text, Label4.Text)
        lblequipo.Text = YoSoy
        btnimprimir.Enabled = Pfiscal

        db1.Rows.Clear()
        lbltotalventa.Text = My_Formati(0, decTot, 1)
        txtcaja.Text = My_Formati(0, decTot, 1)
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then Exit Sub
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.Parameters.Clear()
        myCommand.CommandText = "select sum(fefe) as fefe, sum(ftr1) as ftr1, sum(ftr2) as ftr2, sum(fche) as fche, sum(fotr) as fotr, " &
                                "sum(fncd) as fncd, sum(fpco) as fpco, sum(fretpago1) as fretpago1, sum(fretis) as fretis, sum(fespec) as fespec, " &
                                "sum(facumul) as facumul, count(*) as docs from ventas where fuser = @operador and fdate = @fecha and fequipo = @equipo;"
        myCommand.Parameters.AddWithValue("@operador", operador)
        myCommand.Parameters.AddWithValue("@fecha", fecha)
        myCommand.Parameters.AddWithValue("@equipo", YoSoy)
        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            myCommand.Parameters.Clear()
            CN_Close(CoN)
            Dim medios() As String = {"fefe", "ftr1", "ftr2", "fche", "fotr", "fncd", "fpco", "fretpago1", "fretis", "fespec", "facumul"}
            Dim nombres() As String = {"Efectivo", "Tarjeta de Débito", "Tarjeta de Crédito", "Cheques", "Otros Pagos", "Saldo a Favor / Notas de Crédito",
                                       "Ventas a Crédito", "Retención " & IVApais.ToString, "Retención ISLR", "Pagos Especiales", "Propinas"}
            Dim total As Double = 0
            For i As Integer = 0 To medios.Length - 1
                Dim monto As Double = Monto_de(myData.Rows(0).Item(medios(i)))
                ' Only the media that moved appear, so the printed report stays short.
                If monto <> 0 Then
                    db1.Rows.Add(nombres(i), My_Formati(monto, decTot, 1))
                    total += monto
                End If
            Next
            lbldocs.Text = myData.Rows(0).Item("docs").ToString
            lbltotalventa.Text = My_Formati(total, decTot, 1)
            ' The counted cash starts as the cash taken; the operator corrects it before printing.
            txtcaja.Text = My_Formati(Monto_de(myData.Rows(0).Item("fefe")), decTot, 1)
        Catch ex As Exception
            myCommand.Parameters.Clear()
            CN_Close(CoN)
            Errores_locales(Err.Number, ex.Message, "Información de Operador")
        End Try
    End Sub

    Private Function Monto_de(ByVal valor As Object) As Double
        ' A sum over no rows comes back as NULL.
        If IsDBNull(valor) Then Return 0
        Return CDbl(valor)
    End Function

    Private Sub txtcaja_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcaja.LostFocus
        ' The printers convert this text with CDbl, so it always holds a number.
        If Not IsNumeric(txtcaja.Text) Then txtcaja.Text = My_Formati(0, decTot, 1)
    End Sub

    Private Sub btnimprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnimprimir.Click
        If Not IsNumeric(txtcaja.Text) Then
            MsgBox("¡Escriba el monto contado en caja!", MsgBoxStyle.Exclamation, "Total en Caja")
            txtcaja.Focus()
            Exit Sub
        End If
        Dim miFiscal As New fiscales
        If miFiscal.Set_CierreOperador(ImpFact.ToString) Then
            MsgBox("¡Informe de Operador impreso satisfactoriamente!", MsgBoxStyle.Information, "Informe de Operador")
        Else
            MsgBox("¡No se pudo imprimir el Informe de Operador!", MsgBoxStyle.Exclamation, "Impresora Fiscal")
        End If
    End Sub

    Private Sub btnsalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsalir.Click
        Me.Close()
    End Sub
End Class
