Partial Public Class main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clears the kitchen screen when the day starts: the orders sent on earlier days are removed
    ''' from Notificaciones, so that Comand1 shows only today's. False when they could not be
    ''' removed.
    ''' </summary>
    Private Function KIll_CMD_ONLIne() As Boolean
        Return EjecutarSql("DELETE FROM Notificaciones WHERE nfechaa <> @p0", CStr(Today.Date)) >= 0
    End Function

End Class
