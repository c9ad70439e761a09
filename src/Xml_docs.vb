' Builds a flat XML description of a fiscal document from header values, totals and a grid of line
' items, then saves it to a file and reports success as a Boolean. Company name, registry number,
' invoice message and the amount-to-words text come from members outside this class, so they must
' be set before the call. Every child is appended in order under one Documento root. A second
' routine loads an XML file and walks its /Equipo/Miembro nodes.
Imports System.Xml


Public Class Xml_docs
 
    ''' <summary>
    ''' Obji must hold a DataGridView whose rows have at least eight columns. Any failure, including
    ''' a wrong object type, ends in the Catch and returns False.
    ''' </summary>
    Friend Function XmlDocFiscal(ByVal NombreArchivo As String, ByVal Ndoc1 As String, ByVal Ncontrol As String, ByVal eltip As Integer, ByVal Obji As Object, ByVal SubTotal As Double, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal OtroLoco As String, ByVal Mipago As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal b1a As Double, ByVal b2a As Double, ByVal b3a As Double, ByVal bea As Double, ByVal i1a As Double, ByVal i2a As Double, ByVal i3a As Double, ByVal i4a As Double, ByVal moned As String, ByVal retencionIva As Double, ByVal retencionislr As Double, ByVal nota1 As String, ByVal nota2 As String) As Boolean


        Dim xDoc As XmlDocument
        Dim xNode As XmlNode
        Dim nt As DataGridView
        Dim jc As Integer
        Dim eldoc As String


        ' Document type codes: eltip 1 gives NCD, 2 gives NDB, and any other value, such as 0 or
        ' 3, gives FCT.
        If eltip = 1 Then
            eldoc = "NCD"
        ElseIf eltip = 2 Then
            eldoc = "NDB"
        Else
            eldoc = "FCT"
        End If


        Try

            nt = Obji
            xDoc = New XmlDocument
            xNode = xDoc.CreateElement("Documento")
            xDoc.AppendChild(xNode)

            Dim xTipoDoc As XmlNode = xDoc.CreateElement("Empresa")
            xTipoDoc.InnerText = NombreEmpresa.ToString
            xDoc.DocumentElement.AppendChild(xTipoDoc)

            Dim xTdoc As XmlNode = xDoc.CreateElement("Registro")
            xTdoc.InnerText = RifEmpresa.ToString
            xDoc.DocumentElement.AppendChild(xTdoc)

            Dim xParametro As XmlNode = xDoc.CreateElement("TipoDoc")
            xParametro.InnerText = eldoc
            xDoc.DocumentElement.AppendChild(xParametro)

            Dim xEtps As XmlNode = xDoc.CreateElement("NroDoc")
            xEtps.InnerText = Ndoc1
            xDoc.DocumentElement.AppendChild(xEtps)

            Dim xcono As XmlNode = xDoc.CreateElement("NroControl")
            xcono.InnerText = Ncontrol
            xDoc.DocumentElement.AppendChild(xcono)



            Dim xfe As XmlNode = xDoc.CreateElement("FechaEmite")
            xfe.InnerText = FechaEmite
            xDoc.DocumentElement.AppendChild(xfe)

            Dim xfv As XmlNode = xDoc.CreateElement("FechaVence")
            xfv.InnerText = FechaVence
            xDoc.DocumentElement.AppendChild(xfv)

            Dim xforma As XmlNode = xDoc.CreateElement("FechaVence")
            ' Payment condition text: True writes CREDITO and False writes CONTADO.
            If Cond_pago = True Then
                xforma.InnerText = "CREDITO"
            Else
                xforma.InnerText = "CONTADO"
            End If
            xDoc.DocumentElement.AppendChild(xforma)

            Dim xNota As XmlNode = xDoc.CreateElement("DocDev")
            xNota.InnerText = nota1
            xDoc.DocumentElement.AppendChild(xNota)

            Dim xclie As XmlNode = xDoc.CreateElement("Customer")
            xclie.InnerText = clinti
            xDoc.DocumentElement.AppendChild(xclie)
            Dim xci As XmlNode = xDoc.CreateElement("CustomerRegistro")
            xci.InnerText = cii
            xDoc.DocumentElement.AppendChild(xci)


            Dim xvend As XmlNode = xDoc.CreateElement("Vendedor")
            xvend.InnerText = vendedor
            xDoc.DocumentElement.AppendChild(xvend)

            Dim xdi As XmlNode = xDoc.CreateElement("Adress")
            xdi.InnerText = diri
            xDoc.DocumentElement.AppendChild(xdi)

            Dim xtli As XmlNode = xDoc.CreateElement("Phone")
            xtli.InnerText = tili
            xDoc.DocumentElement.AppendChild(xtli)


            ' Each row becomes one Item made of pipe-separated cells taken in column order 0, 1,
            ' 2, 7, 3, 4, 5. Columns 3 and 4 are formatted with grouping and two decimals, so
            ' 1234.5 becomes "1,234.50" under the current culture. A non-numeric cell makes CDbl
            ' throw, and the method returns False.
            For jc = 0 To nt.RowCount - 1
                Dim xNodo As XmlNode = xDoc.CreateElement("Item")
                xNodo.InnerText = nt.Item(0, jc).Value & "|" & nt.Item(1, jc).Value & "|" & nt.Item(2, jc).Value & "|" & nt.Item(7, jc).Value & "|" & Format(CDbl(nt.Item(3, jc).Value), "#,##0.00") & "|" & Format(CDbl(nt.Item(4, jc).Value), "#,##0.00") & "|" & nt.Item(5, jc).Value

                xDoc.DocumentElement.AppendChild(xNodo)
            Next

            ' After the loop, jc holds RowCount: three rows leave jc at 3, and an empty grid
            ' leaves it at 0 because the loop never runs.
            Dim xTotalItems As XmlNode = xDoc.CreateElement("Total_items")
            xTotalItems.InnerText = jc
            xDoc.DocumentElement.AppendChild(xTotalItems)

            ' Numeric values are turned into text implicitly with the current culture, so decimal
            ' separators in the output follow the machine settings.
            Dim xSubtotal As XmlNode = xDoc.CreateElement("SubTotal")
            xSubtotal.InnerText = SubTotal
            xDoc.DocumentElement.AppendChild(xSubtotal)

            Dim PorcentajeDescuento As XmlNode = xDoc.CreateElement("PorcentajeDescuento")
            PorcentajeDescuento.InnerText = prdes
            xDoc.DocumentElement.AppendChild(PorcentajeDescuento)

            Dim TotalDescuento As XmlNode = xDoc.CreateElement("TotalDescuento")
            TotalDescuento.InnerText = Tot_Desc
            xDoc.DocumentElement.AppendChild(TotalDescuento)

            Dim PorcentajeRecargo As XmlNode = xDoc.CreateElement("PorcentajeRecargo")
            PorcentajeRecargo.InnerText = prRec
            xDoc.DocumentElement.AppendChild(PorcentajeRecargo)

            Dim TotalRecargo As XmlNode = xDoc.CreateElement("TotalRecargo")
            TotalRecargo.InnerText = Tot_Recargo
            xDoc.DocumentElement.AppendChild(TotalRecargo)


            Dim xex As XmlNode = xDoc.CreateElement("Exento")
            xex.InnerText = bea
            xDoc.DocumentElement.AppendChild(xex)
            Dim xba1 As XmlNode = xDoc.CreateElement("Base1")
            xba1.InnerText = b1a
            xDoc.DocumentElement.AppendChild(xba1)

            Dim xia1 As XmlNode = xDoc.CreateElement("Iva1")
            xia1.InnerText = i1a
            xDoc.DocumentElement.AppendChild(xia1)

            Dim xba2 As XmlNode = xDoc.CreateElement("Base2")
            xba2.InnerText = b2a
            xDoc.DocumentElement.AppendChild(xba2)

            Dim xia2 As XmlNode = xDoc.CreateElement("Iva2")
            xia2.InnerText = i2a
            xDoc.DocumentElement.AppendChild(xia2)

            Dim xba3 As XmlNode = xDoc.CreateElement("Base3")
            xba3.InnerText = b3a
            xDoc.DocumentElement.AppendChild(xba3)

            Dim xia3 As XmlNode = xDoc.CreateElement("Iva3")
            xia3.InnerText = i3a
            xDoc.DocumentElement.AppendChild(xia3)

            Dim xia4 As XmlNode = xDoc.CreateElement("Iva4")
            xia4.InnerText = i4a
            xDoc.DocumentElement.AppendChild(xia4)

            Dim xmap As XmlNode = xDoc.CreateElement("MontoApagar")
            xmap.InnerText = MontoApagar
            xDoc.DocumentElement.AppendChild(xmap)

            Dim xLetra1 As XmlNode = xDoc.CreateElement("TotalEnLetras")
            ' The amount to pay is also stored as the text returned by Num2Text.
            xLetra1.InnerText = Num2Text(MontoApagar)
            xDoc.DocumentElement.AppendChild(xLetra1)


            Dim xmenPre As XmlNode = xDoc.CreateElement("MensajeEnFactura")
            xmenPre.InnerText = mensajePre.ToString
            xDoc.DocumentElement.AppendChild(xmenPre)

            ' Saving is the last step, so the file is created or overwritten only if every earlier
            ' node was built without an exception.
            xDoc.Save(NombreArchivo)

            XmlDocFiscal = True

        Catch ex As Exception

            ' The exception is discarded, so callers see only False and get no reason for the
            ' failure.
            XmlDocFiscal = False

        End Try


    End Function

    ''' <summary>
    ''' Returns True only when the file loads and every node is visited. On an exception nothing is
    ''' assigned, so the function returns its default False.
    ''' </summary>
    Friend Function XML_Iread(ByVal NombreArchivo As String) As Boolean

        Try

            Dim docXML As New XmlDocument()
            Dim xLista As New ArrayList()
            ' With no resolver, external resources such as DTDs are not fetched while the file
            ' loads.
            docXML.XmlResolver = Nothing
            docXML.Load(NombreArchivo)

            For Each xmlNodo As XmlNode In docXML.SelectNodes("/Equipo/Miembro")

                ' A Miembro element with no children makes Item(0) return Nothing, and the
                ' InnerText access then throws into the Catch.
                Call xLista.Add(xmlNodo.ChildNodes.Item(0).InnerText)

            Next
            XML_Iread = True
        Catch ex As Exception
        End Try
    End Function
End Class
