Namespace My

    ' The program keeps dates as text in the short-date form dd/MM/yyyy that Windows gives its
    ' Spanish cultures (it reads day and month back with Mid(fecha, 1, 2) and Mid(fecha, 4, 2)).
    ' Mono writes the same cultures' short date as d/M/yyyy, so the start sets the two-digit form.
    Partial Friend Class MyApplication

        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            FechaCorta()
        End Sub

        Friend Shared Sub FechaCorta()
            Dim cultura As Globalization.CultureInfo = Globalization.CultureInfo.CurrentCulture
            If cultura.DateTimeFormat.ShortDatePattern <> "d/M/yyyy" Then Exit Sub
            cultura = CType(cultura.Clone(), Globalization.CultureInfo)
            cultura.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
            Threading.Thread.CurrentThread.CurrentCulture = cultura
            Globalization.CultureInfo.DefaultThreadCurrentCulture = cultura
        End Sub
    End Class
End Namespace
