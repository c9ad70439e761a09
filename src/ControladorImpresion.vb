''' <summary>
''' The program's print controller. The page handlers lay their pages out in hundredths of an inch,
''' as Windows draws a printer page. Mono draws lines, boxes and images in hundredths of an inch but
''' places text as if a unit were a point (1.39 times too far out, and a third too large); it ignores
''' PageScale and hands the same Graphics to every page. Under Mono the page is made at 72 dpi, where
''' a pixel is a point for both, and each page is scaled from hundredths of an inch to points as it
''' starts. On Windows a document keeps its own controller.
''' </summary>
Public Class ControladorImpresion
    Inherits Printing.StandardPrintController

    ''' <summary>
    ''' Under Mono, documento prints through this controller, set as each printing begins: Mono's print
    ''' dialog wraps the controller in a progress window that is only hidden afterwards and stays among
    ''' the open forms. A preview keeps its own controller; on Windows nothing changes. Returns documento.
    ''' </summary>
    Public Shared Function Usar(ByVal documento As Printing.PrintDocument) As Printing.PrintDocument
        If Type.GetType("Mono.Runtime") IsNot Nothing Then AddHandler documento.BeginPrint, Sub() If Not documento.PrintController.IsPreview Then documento.PrintController = New ControladorImpresion
        Return documento
    End Function

    Public Overrides Sub OnStartPrint(ByVal document As Printing.PrintDocument, ByVal e As Printing.PrintEventArgs)
        ' The page's Graphics takes its resolution from the page settings when it is made; the
        ' document's own resolution is given back afterwards.
        Dim resolucion As Printing.PrinterResolution = document.DefaultPageSettings.PrinterResolution
        document.DefaultPageSettings.PrinterResolution = New Printing.PrinterResolution With {.X = 72, .Y = 72}
        MyBase.OnStartPrint(document, e)
        document.DefaultPageSettings.PrinterResolution = resolucion
    End Sub

    Public Overrides Function OnStartPage(ByVal document As Printing.PrintDocument, ByVal e As Printing.PrintPageEventArgs) As Graphics
        Dim pagina As Graphics = MyBase.OnStartPage(document, e)
        ' The scale of the page before is dropped first, since the Graphics is the same one.
        pagina.ResetTransform()
        pagina.PageUnit = GraphicsUnit.Pixel
        pagina.ScaleTransform(0.72F, 0.72F)
        Return pagina
    End Function
End Class
