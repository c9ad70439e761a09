Imports System.Windows.Forms

<Collection("Base de datos")>
Public Class JobsDayTests

    Private Shared ReadOnly Formas As Global.JalvaFen.My.MyProject.MyForms = Global.JalvaFen.My.MyProject.Forms

    Private Shared Function Respondiendo(ByVal accion As Action) As List(Of String)
        Dim titulos As New List(Of String)
        Dim reloj As New Timer With {.Interval = 300}
        AddHandler reloj.Tick,
            Sub()
                Dim abiertas As New List(Of Form)
                For Each f As Form In Application.OpenForms
                    If f.Modal Then abiertas.Add(f)
                Next
                For Each f As Form In abiertas
                    titulos.Add(f.GetType().Name & ":" & f.Text)
                    If TypeOf f Is Delivery Then
                        Dim d As Delivery = CType(f, Delivery)
                        If d.txtcliente.Text = "" Then
                            d.txtrif.Text = "V555" : d.txtcliente.Text = "LUISA" : d.txtdir.Text = "Calle 5"
                            d.BeginInvoke(New MethodInvoker(Sub() d.btnOk.PerformClick()))
                        End If
                    Else
                        f.Close()
                    End If
                Next
            End Sub
        reloj.Start()
        Try
            accion()
        Finally
            reloj.Stop()
        End Try
        Return titulos
    End Function

    <Fact>
    Public Sub Explora()
        TestDb.Preparar("d3restaurant_jdexp")
        Formas.main.lblfecaja.Text = "14/12/2026" : Formas.main.lblhora.Text = "10:00:00"
        Dim v As ventas = Formas.ventas
        v.lbltipo.Text = "Delivery" : v.lbltable.Text = "1" : v.lblmesname.Text = ""
        Dim r As Boolean = AbrirCuentaV(True, "D", "1", 0)
        Dim d As Delivery = Formas.Delivery
        Dim t As List(Of String) = Respondiendo(Sub()
                                                    d.lblestatus.Text = "Nuevo"
                                                    d.ShowDialog()
                                                End Sub)
        Assert.Equal("x", r & "|" & String.Join(";", t) & "|" & v.lblmesname.Tag & "|" & ifXFormIsOpen("ventas"))
    End Sub
End Class
