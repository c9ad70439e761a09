' TEMPORARY PLACEHOLDER (not part of the program): declares the five forms of issue 8 loosely so that the build passes while they are written. Owner: forms part 3 helper. Delete when the real forms exist.
Public Class Libros
    Inherits System.Windows.Forms.Form
    Friend Function PreparaLC(ParamArray a() As Object) As Object
        Return Nothing
    End Function
    Friend Function PreparaLV(ParamArray a() As Object) As Object
        Return Nothing
    End Function
    Friend Function Saca_el_resumenVE(ParamArray a() As Object) As Object
        Return Nothing
    End Function
    Friend cmbmoving As Object
    Friend date1 As Object
    Friend dbresumen As Object
    Friend elblp1 As Object
    Friend elblp2 As Object
    Friend elblp3 As Object
    Friend elblp4 As Object
    Friend elblp5 As Object
    Friend elblp6 As Object
    Friend elblp7 As Object
    Friend elblp8 As Object
    Friend elblp9 As Object
    Friend Function fixResumen(ParamArray a() As Object) As Object
        Return Nothing
    End Function
    Friend lbldondeE As Object
    Friend lblp1 As Object
    Friend lblp13 As Object
    Friend lblp14 As Object
    Friend lblp2 As Object
    Friend lblp3 As Object
    Friend lblp4 As Object
    Friend lblp5 As Object
    Friend lblp6 As Object
    Friend lblp7 As Object
    Friend lblp8 As Object
    Friend lblp9 As Object
End Class
Public Class RetIslr
    Inherits System.Windows.Forms.Form
    Friend ToolStripButton1 As Object
    Friend btnprop As Object
    Friend cmbtipo As Object
    Friend datefecha1 As Object
    Friend txtnro As Object
    Friend txtretenido As Object
    Friend txtserial As Object
End Class
Public Class muebles
    Inherits System.Windows.Forms.Form
    Friend txtidprov As Object
    Friend txtprovee As Object
End Class
Public Class produceformula
    Inherits System.Windows.Forms.Form
    Friend lblaccion As Object
End Class
Public Class rventas
    Inherits System.Windows.Forms.Form
    Friend Function CargarVentasR(ParamArray a() As Object) As Object
        Return Nothing
    End Function
    Friend Function InicioInforme(ParamArray a() As Object) As Object
        Return Nothing
    End Function
    Friend cmbcriterio As Object
    Friend cmbmoving As Object
    Friend date1 As Object
    Friend date2 As Object
    Friend db1 As Object
    Friend e1 As Object
    Friend e10 As Object
    Friend e11 As Object
    Friend e12 As Object
    Friend e13 As Object
    Friend e14 As Object
    Friend e15 As Object
    Friend e2 As Object
    Friend e3 As Object
    Friend e4 As Object
    Friend e5 As Object
    Friend e6 As Object
    Friend e7 As Object
    Friend e8 As Object
    Friend e9 As Object
    Friend etot As Object
    Friend Function imprimirAqui(ParamArray a() As Object) As Object
        Return Nothing
    End Function
    Friend lblopcione As Object
    Friend le1 As Object
    Friend le10 As Object
    Friend le11 As Object
    Friend le12 As Object
    Friend le14 As Object
    Friend le2 As Object
    Friend le3 As Object
    Friend le4 As Object
    Friend le5 As Object
    Friend le6 As Object
    Friend le7 As Object
    Friend le8 As Object
    Friend le9 As Object
    Friend letot1 As Object
    Friend mnurep_ventas As Object
    Friend txtcriterio As Object
End Class
