Public Class ZzTmpEvents
    <Fact>
    Public Sub Medir()
        Dim em As New Emisiones
        em.Show()
        Windows.Forms.Application.DoEvents()
        Dim s As String = "form " & em.Size.ToString & " strip " & em.ToolStrip1.Bounds.ToString & " tlp " & em.TableLayoutPanel2.Bounds.ToString & vbLf
        For Each it As Windows.Forms.ToolStripItem In em.ToolStrip1.Items
            s &= it.Name & " " & it.Bounds.ToString & " vis=" & it.Visible & " pl=" & it.Placement.ToString & " img=" & If(it.Image Is Nothing, "none", it.Image.Size.ToString) & vbLf
        Next
        s &= "overflow " & em.ToolStrip1.OverflowButton.Bounds.ToString & " vis=" & em.ToolStrip1.OverflowButton.Visible
        IO.File.WriteAllText("/tmp/jf/ev_medir.txt", s)
        em.Close()
    End Sub
End Class
