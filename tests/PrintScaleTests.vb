Imports System.Linq
Imports System.Text.RegularExpressions

''' <summary>
''' Printed pages keep under Mono the layout that the page handlers give in hundredths of an inch.
''' </summary>
<Collection("Base de datos")>
Public Class PrintScaleTests

    ''' <summary>
    ''' Cheques › Impresora Normal: the cheque ends its amount at 675 hundredths of an inch, so on
    ''' the A4 page of the PDF queue it ends at 486 points, not past the page's 595.
    ''' </summary>
    <Fact>
    Public Sub Cheque_ElMontoQuedaEnLaPagina()
        TestDb.Preparar("d3restaurant_i18cheque")
        Dim desde As Date = Now
        Dim ch As Chequeq = JalvaFen.My.MyProject.Forms.Chequeq
        ch.txtmontocheq.Text = "1234,56" : ch.txtnombre.Text = "PROVEEDOR ESCALA"
        Responder(Sub() Manejar(ch, "ImpresoraNormalToolStripMenuItem_Click"))
        ch.Dispose()
        Dim pagina As String = If(PdfCon(desde, "ESCALA", "-bbox"), "")
        Dim monto As Match = Regex.Match(pagina, "xMax=""([\d.]+)""[^>]*>1\.234,56<")
        Assert.True(monto.Success, pagina)
        Assert.InRange(Double.Parse(monto.Groups(1).Value, Globalization.CultureInfo.InvariantCulture), 480.0, 492.0)
    End Sub
End Class
