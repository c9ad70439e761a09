Partial Class setup
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPageTax As System.Windows.Forms.TabPage
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtimpresorafact As System.Windows.Forms.TextBox
    Friend WithEvents cmfacturaaqui As System.Windows.Forms.ComboBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtimpresorB As System.Windows.Forms.TextBox
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents txtimpresorA As System.Windows.Forms.TextBox
    Friend WithEvents txtiva1 As System.Windows.Forms.TextBox
    Friend WithEvents cmbuseriva As System.Windows.Forms.ComboBox
    Public WithEvents chkmenos As System.Windows.Forms.CheckBox
    Public WithEvents chkpvp2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkrefeshow As System.Windows.Forms.CheckBox
    Friend WithEvents chkexigevende As System.Windows.Forms.CheckBox
    Friend WithEvents chkpreciossiniva As System.Windows.Forms.CheckBox
    Friend WithEvents chkoblibames As System.Windows.Forms.CheckBox
    Friend WithEvents chkimprimealfinal As System.Windows.Forms.CheckBox
    Friend WithEvents Nutotales As System.Windows.Forms.NumericUpDown
    Friend WithEvents Nudecimales As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents cmbmoneda As System.Windows.Forms.ComboBox
    Friend WithEvents txtiva4 As System.Windows.Forms.TextBox
    Public WithEvents chkenviar As System.Windows.Forms.CheckBox
    Public WithEvents chkenviainicio As System.Windows.Forms.CheckBox
    Public WithEvents chkenviafinal As System.Windows.Forms.CheckBox
    Friend WithEvents PRT1 As System.Windows.Forms.PrintDialog
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents txtrecip As System.Windows.Forms.TextBox
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents txtmailport As System.Windows.Forms.TextBox
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents txthostpassword As System.Windows.Forms.TextBox
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents txthostuser As System.Windows.Forms.TextBox
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents txtstmp As System.Windows.Forms.TextBox
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents opl1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents nudescuento As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkotros As System.Windows.Forms.CheckBox
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents txtimpreRemota As System.Windows.Forms.TextBox
    Public WithEvents chkpermiter As System.Windows.Forms.CheckBox
    Friend WithEvents cmbremotafact As System.Windows.Forms.ComboBox
    Friend WithEvents Chkeste2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkingresoinvent As System.Windows.Forms.CheckBox
    Friend WithEvents nubarras As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents numesas As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents nuservicios As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents chkBarrasServ As System.Windows.Forms.CheckBox
#End Region

End Class
