Partial Public Class backup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Empties the company database before a restore, so that the copy is loaded into a database
    ''' that holds only what the copy holds. False when there is no database to restore into.
    ''' </summary>
    Private Function borrate() As Boolean
        Dim tablas As DataTable = LeerSql("SHOW TABLES")
        If tablas Is Nothing Then Return False
        For Each fila As DataRow In tablas.Rows
            If EjecutarSql("DROP TABLE IF EXISTS `" & Replace(fila(0).ToString, "`", "``") & "`") < 0 Then Return False
        Next
        Return True
    End Function

End Class
