' Declares the per-instance state this part of the class holds: integer counters and coordinates,
' text buffers, double-precision amounts, Boolean flags, a grid reference and a Prod_listados
' object, all shared by every member of the class.
Partial Public Class Facturacion

    ''' <summary>
    ''' These Integer fields and the Short below start at zero until some member assigns them.
    ''' </summary>
    Private maxItems As Integer
    Private ItemsImpresos As Integer
    Private ItemsActuales As Integer
    Private CorX As Integer
    Private Cory As Integer
    Private aleCMD As Short

    ''' <summary>
    ''' Class-level Dim fields are Private; each StringBuilder is created along with its instance,
    ''' so the buffers start empty rather than Nothing.
    ''' </summary>
    Dim det_pago1 As New System.Text.StringBuilder
    Dim clinti1 As New System.Text.StringBuilder
    Dim cii1 As New System.Text.StringBuilder
    Dim diri1 As New System.Text.StringBuilder
    Dim tili1 As New System.Text.StringBuilder
    Dim icorreo1 As New System.Text.StringBuilder
    Dim FechaEmite1 As New System.Text.StringBuilder
    Dim FechaVence1 As New System.Text.StringBuilder
    Dim FechaAfecta1 As New System.Text.StringBuilder
    Dim HoraEmite1 As New System.Text.StringBuilder
    Dim Vendedor1 As New System.Text.StringBuilder
    Dim MontosPagos1 As New System.Text.StringBuilder
    Dim NdocAfectado1 As New System.Text.StringBuilder
    Dim mensajeNuevo1 As New System.Text.StringBuilder
    Dim Transportes1 As New System.Text.StringBuilder
    Dim cajasbulticos1 As New System.Text.StringBuilder
    Dim maximoTotal As Integer
    Dim montoApagar1 As Double
    Dim montoSub As Double

    ''' <summary>
    ''' No grid is created here, so objtt stays Nothing until it is assigned.
    ''' </summary>
    Dim objtt As DataGridView
    Dim prdes1 As Double
    Dim Tot_Desc1 As Double
    Dim prRec1 As Double
    Dim Tot_Recargo1 As Double
    Dim Mipago1 As Double
    Dim b1 As Double
    Dim b2 As Double
    Dim b3 As Double
    Dim b4 As Double
    Dim be As Double
    Dim i1 As Double
    Dim i2 As Double
    Dim i3 As Double
    Dim i4 As Double
    Dim retIva As Double
    Dim retIslr As Double
    Dim Cond_pago1 As Boolean
    Dim Encabeza1 As Boolean
    Dim PedNum1 As String
    Dim VarIstrD As New System.Text.StringBuilder
    Dim NlocalDoc1 As String

    ''' <summary>
    ''' Set to False explicitly, which matches the default that the other Boolean fields get.
    ''' </summary>
    Dim supersquiba As Boolean = False
    Dim tipoTicket As Integer
    Dim esther As New Prod_listados
End Class
