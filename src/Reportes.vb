' Partial Windows Forms window holding two date pickers, three radio buttons, a combo box and
' several labels, which closes and disposes itself when a menu item is clicked.
Partial Public Class Reportes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so methods of this class can attach to these controls' events through
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents date2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents date1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents rbt3 As System.Windows.Forms.RadioButton
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents cmbmoving As System.Windows.Forms.ComboBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents rbt2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbt1 As System.Windows.Forms.RadioButton
    Friend WithEvents lblinformate As System.Windows.Forms.Label
    Friend WithEvents lblopciones As System.Windows.Forms.Label
    Friend WithEvents lbldetalla As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblprivilegio As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblloubica As System.Windows.Forms.Label
    Friend WithEvents lblavise As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label

    ''' <summary>
    ''' Close raises the form's closing events first, and Dispose then releases the form and its
    ''' controls, which Close alone does not do for a form shown with ShowDialog.
    ''' </summary>
    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub
End Class
