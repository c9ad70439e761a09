Namespace InternosInst

    ''' <summary>
    ''' Licence profile store of this station: the activation of each company (by tax ID) that
    ''' the licence server granted. An activation is written only with a key that the licence
    ''' server issues, and this build holds none: the store never writes a profile, so every
    ''' lookup answers "not activated" ("0") and the program stays in its demo mode.
    ''' </summary>
    Public Class Vlocinf

        ''' <summary>
        ''' The activation profile of the company; "0" when the station has none.
        ''' </summary>
        Public Function Read_ProfileInst(ByVal rif As String, ByVal pais As String, ByVal producto As String, ByVal clase As Double, ByVal modo As Double) As String
            Return "0"
        End Function

        ''' <summary>
        ''' "1" and the company name when the tax ID is activated here, "2" when the licence
        ''' belongs to another company; "0" when the station holds no activation.
        ''' </summary>
        Public Function Find_IT(ByVal rif As String, ByVal pais As Short, ByVal producto As String, ByVal clase As Double, ByVal modo As Double) As String
            Return "0"
        End Function

        ''' <summary>
        ''' Writes an activation; a result starting with "1" means written. Without a key from the
        ''' licence server nothing is written, and "0" is returned.
        ''' </summary>
        Public Function Construct_ProfileInst(ByVal rif As String, ByVal empresa As String, ByVal pais As String, ByVal p4 As String, ByVal correo As String,
                                              ByVal licencia As String, ByVal certificado As String, ByVal producto As String, ByVal p9 As String,
                                              ByVal p10 As String, ByVal p11 As String, ByVal p12 As String, ByVal p13 As String, ByVal p14 As String,
                                              ByVal p15 As String, ByVal p16 As String, ByVal version As String, ByVal p18 As String, ByVal p19 As String,
                                              ByVal p20 As String, ByVal p21 As String) As String
            Return "0"
        End Function

        ''' <summary>
        ''' Removes the activations of this station; the store holds none, so nothing remains.
        ''' </summary>
        Public Sub Kim_ProfileAfter(ByVal producto As String, ByVal clase As Double, ByVal modo As Double)
        End Sub

        ''' <summary>
        ''' Serial number of this station's system disk, as decimal digits: the first 32 bits of the
        ''' machine id. "0" when it cannot be read.
        ''' </summary>
        Public ReadOnly Property GetDDsrn As String
            Get
                Try
                    Return CStr(Convert.ToUInt32(Left(IO.File.ReadAllText("/etc/machine-id").Trim, 8), 16))
                Catch ex As Exception
                    Return "0"
                End Try
            End Get
        End Property

        ''' <summary>
        ''' True when the program may write its files in its own folder (on Windows it must run as
        ''' administrator for that).
        ''' </summary>
        Public Function CheckRutaWrite() As Boolean
            Dim prueba As String = RLocaL & "Center\ruta.tmp"
            Try
                IO.File.WriteAllText(prueba, "")
                IO.File.Delete(prueba)
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

    End Class

End Namespace
