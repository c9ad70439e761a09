Imports MySql.Data.MySqlClient
Imports iTextSharp.text.pdf
Imports iTextSharp.text

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class setup
    Inherits System.Windows.Forms.Form

    'System.ComponentModel.IContainer requerido por el Diseñador de Windows Forms

End Class
