' Shared helpers for the restaurant front end: sending receipts to a normal or fiscal printer
' class, opening local help pages or a remote news page in the web1 form, tinting grid rows,
' fitting an image into a fixed-size JPEG, and mapping taxpayer codes to flags and labels. The
' database helpers share one pattern: open the module-level connection CoN through ConectaLe,
' reuse the shared myData, myCommand and myAdapter, and call CN_Close before returning, so two of
' them must not run at the same time. migradorCombos drives aBuscaComb, which loads one old combo
' file per product into the CombosS table, using NumeroSql for its numeric fields.
Imports System.Text

Partial Module modMaster

    ''' <summary>
    ''' Remote "what's new" page that showhelp1 opens when it is called with the topic "LoNuevo".
    ''' </summary>
    Friend Const lonuevo As String = "http://www.softwarerest.example/ve/productos/restaurant_/last_modified10.html"


    ''' <summary>
    ''' Picks the receipt printer class: the Facturacion path runs when ImpReci still shows the
    ''' placeholder text "Selección de Impresoras Instaladas" or when Pfiscal is False, and fiscales
    ''' runs otherwise. In every branch the printer name passed on comes from ImpFact, not ImpReci,
    ''' and the result string is returned unchanged.
    ''' </summary>
    Friend Function RecibosTodos(ByVal DETPAGO As String) As String
        Dim eltorno As String
        If ImpReci.ToString = "Selección de Impresoras Instaladas" Then
            Dim Fiscalize As New Facturacion
            eltorno = Fiscalize.RecibodePago(ImpFact.ToString, DETPAGO)
            Return eltorno
        End If
        If Pfiscal = False Then
            Dim Fiscalize As New Facturacion
            eltorno = Fiscalize.RecibodePago(ImpFact.ToString, DETPAGO)
            Return eltorno
        Else
            Dim Fiscalize As New fiscales
            eltorno = Fiscalize.Set_RecibodePago(ImpFact.ToString, DETPAGO)
            Return eltorno
        End If
    End Function

    ''' <summary>
    ''' Topic "LoNuevo" opens the remote page only when the network is available and the host
    ''' answers a ping within 1000 ms; any other topic is a local help file, where anclaje is
    ''' appended to the path (for example "#precios") to jump inside the page.
    ''' </summary>
    Friend Sub showhelp1(ByVal dima As String, Optional ByVal anclaje As String = "")
        Dim renglon As String
        If dima = "LoNuevo" Then
            If My.Computer.Network.IsAvailable = True Then
                Try
                    ' Ping throws when the host cannot be resolved or reached, so it sits inside
                    ' the Try and the failure just leaves the form closed.
                    Dim psx As Boolean = My.Computer.Network.Ping("www.softwarerest.example", 1000)
                    If psx = True Then
                        web1.tlt1.Text = "http:\\www.softwarerest.example"
                        web1.wbro1.Navigate(lonuevo)
                        web1.Show()
                    End If
                Catch exw As Exception
                    'errores porque no conecta ping
                End Try
            End If
        Else
            ' Example: topic "ventas" gives RGlobaL + "Ayuda\ventas.htm"; if that file is missing,
            ' only the message box is shown.
            renglon = RGlobaL + "Ayuda\" + dima + ".htm"
            Dim sb As Boolean = My.Computer.FileSystem.FileExists(renglon)
            If sb = True Then
                web1.Text = "Ayuda Sistemas DordaBex - Restaurant  Vers. 1.0.49 - 23MR20 Tema (" + dima + ")"
                web1.ToolStrip1.Visible = False
                web1.wbro1.Navigate(renglon + anclaje)
                web1.Show()
            Else
                MsgBox("¡No se ha encontrado el Indice de Ayuda!", vbExclamation + vbOKOnly, "Ayuda Local")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Gives alternate rows the colours cosa1 and white, starting with cosa1 on row 0, so rows 0,
    ''' 2, 4 get cosa1 and rows 1, 3, 5 get white. Errors while styling cells are swallowed, leaving
    ''' the grid partly coloured.
    ''' </summary>
    Friend Sub ColorFilas(ByVal spp As DataGridView, ByVal cosa1 As Color)
        Dim Des1 As Color

        Try
            Dim banderc As Boolean = False
            For r As Integer = 0 To spp.Rows.Count - 1
                If banderc = False Then
                    For i3 As Integer = 0 To spp.ColumnCount - 1
                        spp.Item(i3, r).Style.BackColor = cosa1
                    Next
                    banderc = True
                Else
                    For i3 As Integer = 0 To spp.ColumnCount - 1
                        spp.Item(i3, r).Style.BackColor = Color.White
                    Next
                    banderc = False
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Dashes and outer spaces are removed before the lookup, so "J-1234-5" and "J12345" are
    ''' checked as the same value.
    ''' </summary>
    Friend Function ValidarDatosACTs(ByVal cbs1 As String) As Boolean
        cbs1 = Replace(cbs1, "-", "")
        cbs1 = Trim(cbs1)
        Dim TheDatav As New InternosInst.Vlocinf
        Dim retorno As String = TheDatav.Find_IT(cbs1, MyCodeCountry, "3", Val("1"), Val("0"))
        ' The lookup counts as valid only when its result starts with the character 1.
        If Left(retorno, 1) = 1 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Fits the image into an ancho by alto white canvas, keeping its aspect ratio and centring it,
    ''' then saves the canvas as JPEG to UBICACIONsAVED. Returns False for a Nothing path or a
    ''' drawing failure, in which case the error text is shown.
    ''' </summary>
    Friend Function CambiarImagePr(ByVal IMGNAME As String, ByVal ancho As Integer, ByVal alto As Integer, ByVal UBICACIONsAVED As String) As Boolean
        If IMGNAME = Nothing Or UBICACIONsAVED = Nothing Then
            Return False
        End If
        ' han sido cargadas? 
        Dim imagebtm As Bitmap
        ' Copying into a new Bitmap inside Using lets the loaded image be disposed, which closes
        ' the source file before the result is saved.
        Using imgorigen As Image = Bitmap.FromFile(IMGNAME)
            imagebtm = New Bitmap(imgorigen)
        End Using
        'pero si las imagenes variaran de tamaño al cargarlas 
        ''calculamos en base a los tamaños originales  
        Dim imagewidth As Integer = ancho
        Dim imageheight As Integer = alto
        'creamos un bitmap BLANCO del tamaño que queremos para el resultante 
        Dim bmp As New Bitmap(imagewidth, imageheight)
        Dim g As Graphics = Graphics.FromImage(bmp) 'creamos un graphics para dibujar encima de él 
        Try
            'ahora viene la triquiñuela para pintar y ajustar  
            'las imágenes según tamaño siempre correctamente,  
            'las de diferente tamaño en ancho respecto al alto,  
            'o las que simplemente vienen en otro tamaño, en si ver la imagen completa 
            Dim newwidth As Integer
            Dim newheight As Integer
            Dim posx As Integer
            Dim posy As Integer
            ' Landscape images fill the width and are centred vertically; others fill the height.
            ' Example with a 200x200 box and a 400x300 image: newheight = 200 * 300 / 400 = 150,
            ' posy = 100 - 75 = 25, posx = 0.
            If imagebtm.Width > imagebtm.Height Then
                'si es el ancho más grande mantenemos la diferencia proporcional del tamaño original: 
                newheight = ancho * imagebtm.Height / imagebtm.Width
                newwidth = ancho
                posy = (alto / 2) - (newheight / 2)
                posx = 0
            Else
                'mantenemos la diferencia proporcional del tamaño original: 
                newwidth = alto * imagebtm.Width / imagebtm.Height
                newheight = alto
                posx = (ancho / 2) - (newwidth / 2)
                posy = 0
            End If
            'hemos calculado en newheight y newwidth el tamaño que hay que ajustar  
            'manteniendo la proporción  
            g.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
            g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality
            ' The white clear fills the bands left above and below, or beside, the scaled picture.
            g.Clear(Color.White)
            g.DrawImage(imagebtm, New Rectangle(posx, posy, newwidth, newheight), New Rectangle(0, 0, imagebtm.Width, imagebtm.Height), System.Drawing.GraphicsUnit.Pixel)
            'añadimos el dibujo al bitmap y guardamos 
            bmp.Save(UBICACIONsAVED, System.Drawing.Imaging.ImageFormat.Jpeg)
            'liberamos memoria  
            imagebtm.Dispose()
            g.Dispose()
            bmp.Dispose()
            Return True
        Catch ex As Exception
            imagebtm.Dispose()
            g.Dispose()
            bmp.Dispose()
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Runs over every product whose pden is '1'; for each one that still has a
    ''' Data\CB&lt;pcode&gt;.lss file, aBuscaComb imports it and, on success, the file is deleted so
    ''' a later run skips it. Returns True only when at least one file was imported.
    ''' </summary>
    Friend Function migradorCombos() As Boolean
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then
            Return False
        End If
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select pcode FROM productos where pden ='1';"
        Dim acteros As Integer
        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            If myData.Rows.Count > 0 Then
                For io As Integer = 0 To myData.Rows.Count - 1
                    ''comprobamos si existe el antiguo
                    If My.Computer.FileSystem.FileExists(RGlobaL + Empfolder + "Data\CB" + myData.Rows(io)("pcode").ToString + ".lss") Then
                        If aBuscaComb(myData.Rows(io)("pcode").ToString) = True Then
                            If My.Computer.FileSystem.FileExists(RGlobaL + Empfolder + "Data\CB" + myData.Rows(io)("pcode").ToString + ".lss") Then
                                My.Computer.FileSystem.DeleteFile(RGlobaL + Empfolder + "Data\CB" + myData.Rows(io)("pcode").ToString + ".lss")
                            End If
                            acteros += 1
                        End If
                    End If
                Next
            End If
            CN_Close(CoN)
            If acteros > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ext As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads the tab-separated combo file on file number 1, which therefore must not already be
    ''' open elsewhere. Only lines whose first field is "º" are inserted; fields map as 3 to
    ''' description, 2 to ccode2, 6 to pdepaid, 7 to cdepartamento, 4 to cost, 5 to cventa1 and 1 to
    ''' cporc1, with cventa2 set to 0 and today's date as cfechaV.
    ''' </summary>
    Private Function aBuscaComb(ByVal ante As String) As Boolean
        Dim datos() As String = New String(13) {}
        Dim renglon As String
        renglon = RGlobaL + Empfolder + "Data\CB" + ante + ".lss"
        Dim acteros As Integer
        Try
            FileOpen(1, renglon, OpenMode.Input)
            Do While Not EOF(1)
                datos = Split(LineInput(1), vbTab)
                If datos(0) = "º" Then

                    If CrearVarios("INSERT INTO CombosS(" + _
                    "cdescribe, ccode1, ccode2, pdepaid, cdepartamento, ccosto, cventa1, cporc1, cventa2, cfechaV) VALUES(" + _
                    "'" + MySql.Data.MySqlClient.MySqlHelper.EscapeString(datos(3)) + "', '" + MySql.Data.MySqlClient.MySqlHelper.EscapeString(Replace(ante, "'", "")) + "', '" + MySql.Data.MySqlClient.MySqlHelper.EscapeString(Replace(datos(2), "'", "")) + "', '" + CStr(Val(datos(6))) + "', '" + _
                    MySql.Data.MySqlClient.MySqlHelper.EscapeString(datos(7)) + "', " + NumeroSql(datos(4)) + ", " + NumeroSql(datos(5)) + ", " + NumeroSql(datos(1)) + ", " + Replace(0, ",", ".") + ", '" + CStr(Today.Date) + "');") = True Then
                        acteros += 1
                    End If
                End If
            Loop
            FileClose(1)
            ' True means the file was read to the end; the result of each single insert does not
            ' change it.
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        Finally
            FileClose(1)
        End Try
    End Function


    ''' <summary>
    ''' Turns a decimal with a comma into SQL-ready text: "12,50" becomes "12.50", Val reads 12.5,
    ''' and the invariant culture prints "12.5". Nothing or non-numeric text gives "0".
    ''' </summary>
    Private Function NumeroSql(ByVal valor As String) As String
        Return Val(Replace(If(valor, ""), ",", ".")).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Colours every cell of the single row nfilas; an index outside the grid is swallowed by the
    ''' empty Catch.
    ''' </summary>
    Friend Sub ColorearLineas(ByVal spp As DataGridView, ByVal nfilas As Integer, ByVal cosa1 As Color)
        Dim Des1 As Color
        Dim cola As Int32
        Try
            'colorear la linea de la cuadricula
            For cola = 0 To spp.ColumnCount - 1
                spp.Item(cola, nfilas).Style.BackColor = cosa1
            Next
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Returns the product's pcost through Reemplazardecimales, or 0 when the connection fails, no
    ''' row matches or the query throws.
    ''' </summary>
    Public Function UpdatePriceCosto(ByVal bfind As String, ByVal deadonde As Integer) As Double
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then
            Return 0
        End If
        myData = New DataTable
        myCommand.Connection = CoN
        ' With deadonde 4 no query text is set here, so the text left in the shared command from
        ' its previous use is what runs, and its result must contain an scosto column.
        If deadonde <> "4" Then
            myCommand.CommandText = "select pcosto from productos where pcode ='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(bfind, "")) & "';"
        End If
        Try
            myAdapter.SelectCommand = myCommand
            Dim JCosto As Double
            myAdapter.Fill(myData)
            If myData.Rows.Count > 0 Then
                If deadonde = "4" Then
                    JCosto = Reemplazardecimales(myData.Rows(0)("scosto").ToString)
                Else
                    JCosto = Reemplazardecimales(myData.Rows(0)("pcosto").ToString)
                End If
            Else
                JCosto = 0
            End If
            CN_Close(CoN)
            Return JCosto
        Catch extryo As Exception
            CN_Close(CoN)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Returns "description|department", cut to 58 and 22 characters, for the product code, or ""
    ''' when nothing matches or on error.
    ''' </summary>
    Friend Function TraerComTorno(ByVal bfind As String) As String
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then
            Return ""
        End If
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select pdescribe, pdepartamento from productos where pcode ='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(bfind, "")) & "';"
        myAdapter.SelectCommand = myCommand
        Try
            Dim jota As String
            myAdapter.Fill(myData)
            If myData.Rows.Count = 0 Then
                CN_Close(CoN)
                Return ""
            End If
            jota = Left(myData.Rows(0)("pdescribe").ToString, 58) + "|" + Left(myData.Rows(0)("pdepartamento").ToString, 22)
            CN_Close(CoN)
            Return jota
        Catch extryo As Exception
            CN_Close(CoN)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Only the text before the first "|" is used, as the item code handed to the stock release;
    ''' True only when stock answers 1.
    ''' </summary>
    Friend Function devolvercont(ByVal linea As String, ByVal quant As Double) As Boolean
        If linea = "" Then
            Return False
        End If
        Dim celdas(5) As String
        celdas = Split(linea, "|")
        If celdas(0) = "" Then
            Return False
        End If
        Dim fg As Integer
        Dim agtes As New stock
        fg = agtes.Des_Comprometer(celdas(0), quant, 0)
        If fg = 1 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Reserves quant of the item before the first "|". SinEx is passed as the last flag. A stock
    ''' answer of 1 gives True; 2 shows the insufficient-stock message, and, like any other answer,
    ''' makes the function end with the default False.
    ''' </summary>
    Friend Function AplicarCont(ByVal linea As String, ByVal quant As Double) As Boolean
        If linea = "" Then
            Return False
        End If
        Dim celdas(5) As String
        celdas = Split(linea, "|")
        If celdas(0) = "" Then
            Return False
        End If
        Dim fg As Integer
        Dim agtes As New stock
        If SinEx = True Then
            fg = agtes.Set_Comprometer(celdas(0), quant, 0, True)
        Else
            fg = agtes.Set_Comprometer(celdas(0), quant, 0, False)
        End If
        If fg = 1 Then
            Return True
        ElseIf fg = 2 Then
            MsgBox("¡No hay existencia suficiente de contornos para cubrir esta cantidad!", vbExclamation, "Existencia insuficiente")
        ElseIf fg = 3 Then
            MsgBox("¡Imposible realizar esta operación!", vbExclamation, "Error de Datos")
            Return False
        End If
    End Function

    ''' <summary>
    ''' Letter eup picks the order type stored in ntipoi: "M" is 0, "D" is 3 and anything else is 1.
    ''' A table number of 0 or an empty letter is rejected before connecting.
    ''' </summary>
    Friend Function CheckTableOn(ByVal eup As String, ByVal snumer As Short) As Boolean
        Dim brand As String
        Dim tia As Integer
        'validaciones previas
        If eup = "" Or snumer = 0 Then
            Return False
        End If
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then
            Return False
        End If
        myData = New DataTable
        myCommand.Connection = CoN
        If eup = "M" Then
            tia = 0
        ElseIf eup = "D" Then
            tia = 3
        Else
            tia = 1
        End If
        myCommand.CommandText = "select nname, st FROM npide where nmesa =" & snumer & " and ntipoi =" & tia & ";"
        myAdapter.SelectCommand = myCommand
        Try
            myAdapter.Fill(myData)
            If myData.Rows.Count = 0 Then
                CN_Close(CoN)
                Return False
            End If
            ' st is read as Boolean; when it is false the first row's nname is shown on the sales
            ' form's customer label and the method returns False.
            brand = CBool(myData.Rows(0)("st").ToString)
            CN_Close(CoN)
            If CBool(brand) = True Then
                Return True
            Else
                ventas.lblncliente.Text = myData.Rows(0)("nname").ToString
                Return False
            End If

        Catch extexcc As Exception
            'hay algun error de BD
            CN_Close(CoN)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sets the global tax flags from code lup: 0 is a taxpayer only, 3 is a taxpayer and VAT
    ''' agent, 4 and 5 are agents only, and 1 and 2 are neither. Any other code falls back to the
    ''' settings of 0.
    ''' </summary>
    Friend Sub CoContribuy(ByVal lup As Integer)
        If lup = 0 Then
            IsContribuyente = True
            IsAgenteIva = False
            MyContribuyentE = 0
        ElseIf lup = 1 Then
            IsContribuyente = False
            IsAgenteIva = False
            MyContribuyentE = 1
        ElseIf lup = 2 Then
            IsContribuyente = False
            IsAgenteIva = False
            MyContribuyentE = 2
        ElseIf lup = 3 Then
            IsContribuyente = True
            IsAgenteIva = True
            MyContribuyentE = 3
        ElseIf lup = 4 Then
            IsContribuyente = False
            IsAgenteIva = True
            MyContribuyentE = 4
        ElseIf lup = 5 Then
            IsContribuyente = False
            IsAgenteIva = True
            MyContribuyentE = 5
        Else
            IsContribuyente = True
            IsAgenteIva = False
            MyContribuyentE = 0
        End If
    End Sub

    ''' <summary>
    ''' Labels for taxpayer code lup by country code Midpais: 32, 170 and 214 have two labels each
    ''' (lup 0 and 1), while 862 and any unlisted code share the same six labels. A lup outside the
    ''' known range gives "".
    ''' </summary>
    Friend Function ElTipo_Contribuyente(ByVal lup As Short, ByVal Midpais As Integer) As String

        If Midpais = 32 Then
            If lup = 0 Then
                Return "REGIMEN GENERAL (RESPONSABLE INSCRIPTO)"
            ElseIf lup = 1 Then
                Return "REGIMEN SIMPLIFICADO (MONOTRIBUTISTA)"
            Else
                Return ""
            End If
        ElseIf Midpais = 170 Then
            If lup = 0 Then
                Return "REGIMEN COMUN"
            ElseIf lup = 1 Then
                Return "REGIMEN SIMPLIFICADO"
            Else
                Return ""
            End If

        ElseIf Midpais = 862 Then
            If lup = 0 Then
                Return "CONTRIBUYENTE ORDINARIO"
            ElseIf lup = 1 Then
                Return "CONTRIBUYENTE FORMAL"
            ElseIf lup = 2 Then
                Return "CONTRIBUYENTE NO SUJETO"
            ElseIf lup = 3 Then
                Return "CONTRIBUYENTE ORDINARIO Y AGT. DE RETENCION"
            ElseIf lup = 4 Then
                Return "CONTRIBUYENTE FORMAL Y AGT. DE RETENCION"
            ElseIf lup = 5 Then
                Return "CONTRIBUYENTE NO SUJETO Y AGT. DE RETENCION"
            Else
                Return ""
            End If
        ElseIf Midpais = 214 Then
            If lup = 0 Then
                Return "FISCAL"
            ElseIf lup = 1 Then
                Return "NO FISCAL"
            Else
                Return ""
            End If
        Else
            If lup = 0 Then
                Return "CONTRIBUYENTE ORDINARIO"
            ElseIf lup = 1 Then
                Return "CONTRIBUYENTE FORMAL"
            ElseIf lup = 2 Then
                Return "CONTRIBUYENTE NO SUJETO"
            ElseIf lup = 3 Then
                Return "CONTRIBUYENTE ORDINARIO Y AGT. DE RETENCION"
            ElseIf lup = 4 Then
                Return "CONTRIBUYENTE FORMAL Y AGT. DE RETENCION"
            ElseIf lup = 5 Then
                Return "CONTRIBUYENTE NO SUJETO Y AGT. DE RETENCION"
            Else
                Return ""
            End If
        End If
    End Function

    ''' <summary>
    ''' Starts the remote data routine only when the network is available and the host answers a
    ''' ping within 1000 ms. An exception from the ping or the routine clears soport1; a ping that
    ''' simply fails does not change it.
    ''' </summary>
    Friend Sub Elvaloncito()
        If My.Computer.Network.IsAvailable = True Then
            Try
                Dim psx As Boolean = My.Computer.Network.Ping("www.softwarerest.example", 1000)
                If psx = True Then
                    Dim vea As New DordabexNprotolsNet
                    vea.YesIniciariDatos()
                End If
            Catch exw As Exception
                'errores porque no conecta ping
                soport1 = False
                Exit Sub
            End Try
        End If
    End Sub

End Module
