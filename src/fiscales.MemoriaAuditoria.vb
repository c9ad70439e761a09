' Reads a fiscal printer's audit memory for a range by picking the routine that matches the
' configured printer name. It first turns the optional document-type text into a numeric work
' mode, then tests the printer name against fixed model strings in order. Supported models get a
' new driver object, and the function returns that driver's result unchanged. Models marked as not
' allowed show a warning box and return False, and so does any name that no branch returns for.
Imports System.Data.SqlClient
Imports JalvaFen.Utilidades
Imports JalvaFen.clasepublica
Imports System.IO.File
Imports TfhkaNet.IF
Imports System.Object

Partial Public Class fiscales

    ''' <summary>
    ''' The desde and hasta bounds pass through untouched to whichever driver is chosen. This
    ''' function does no checking or parsing of them.
    ''' </summary>
    Function Get_MemoriaAuditoriA(ByVal ImpresoraGlobal As String, ByVal desde As String, ByVal hasta As String, Optional ByVal ruct As String = "") As Boolean
        Dim FuncionTrabajo As Integer
        ' The work mode is "Nota de Credito" to 1, "Nota de Debito" to 2, and anything else to 0.
        ' That includes the default empty ruct, so a plain call such as Get_MemoriaAuditoriA(name,
        ' d, h) sends mode 0.
        If ruct = "Nota de Credito" Then
            FuncionTrabajo = 1
        ElseIf ruct = "Nota de Debito" Then
            FuncionTrabajo = 2
        Else
            FuncionTrabajo = 0
        End If
        ' Every model in this long list shares one driver call. Adding a compatible model only
        ' needs its exact name added here.
        If ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-280" Or ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-350" Or
           ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-812" Or ImpresoraGlobal = "Impresora Fiscal ACLAS PP9" Or ImpresoraGlobal = "Impresora Fiscal Dascom Tally 1125" Or ImpresoraGlobal = "Impresora Fiscal Dascom DT230" Or ImpresoraGlobal = "Impresora Fiscal Custom Kube" Or
           ImpresoraGlobal = "Impresora Fiscal HKA 112" Or ImpresoraGlobal = "Impresora Fiscal HKA 80" Or ImpresoraGlobal = "Impresora Fiscal Pantum 3100DL" Or ImpresoraGlobal = "Impresora Fiscal STAR HSP7000" Then
            Dim Biox As New Bixolon
            Return Biox.BIO_Auditoria(desde, hasta, FuncionTrabajo)
        ElseIf ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP-270" Or ImpresoraGlobal = "Impresora Fiscal ACLAS" Or
            ImpresoraGlobal = "Impresora Fiscal OKI" Then
            ' Unsupported models warn the user and report False, so callers can't tell this
            ' refusal apart from a failed read.
            MsgBox("¡Función No permitida para " & ImpresoraGlobal & "!", MsgBoxStyle.Exclamation, "Memoria de Auditoria")
            Return False
        ElseIf ImpresoraGlobal = "Impresora Fiscal BIXOLON SRP 350" Then
            Dim Pam As New panama_fiscal
            Return Pam.Pam_BIO_auditoria(desde, hasta, FuncionTrabajo, "")
        ElseIf ImpresoraGlobal = "Impresora Fiscal PNP PF 220" Or ImpresoraGlobal = "Impresora Fiscal PNP PF 300" Then
            MsgBox("¡Función No permitida para " & ImpresoraGlobal & "!", MsgBoxStyle.Exclamation, "Memoria de Auditoria")
            Return False
        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-T88IV Fi" Then
            Dim Epson As New Epson_Ve
            Return Epson.EPA_Auditoria(desde, hasta, FuncionTrabajo)
        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-U220AFii ARG" Then
            Dim Epson As New Epson_Arg
            Return Epson.EPA_Auditoria(desde, hasta, FuncionTrabajo)
        ElseIf ImpresoraGlobal = "Impresora Fiscal Epson TM-T88IV CHI" Then
            Dim Epson As New Epson_Chi
            Return Epson.EPA_Auditoria(desde, hasta, FuncionTrabajo)
        ElseIf ImpresoraGlobal = "Impresora Fiscal BMC Camel" Then
            MsgBox("¡Función No permitida para " & ImpresoraGlobal & "!", MsgBoxStyle.Exclamation, "Memoria de Auditoria")
            Return False
        ElseIf ImpresoraGlobal = "Impresora Fiscal BMC TH34-EJ" Then
            Dim Bmc As New BMC
            Return Bmc.BMC_TH34_auditoria(desde, hasta, FuncionTrabajo)
        ElseIf ImpresoraGlobal = "Impresora Fiscal Bematech MP-20" Then
            MsgBox("¡Función No permitida para " & ImpresoraGlobal & "!", MsgBoxStyle.Exclamation, "Memoria de Auditoria")
            Return False
        ElseIf ImpresoraGlobal = "Impresora Fiscal Bematech MP-2100" Or ImpresoraGlobal = "Impresora Fiscal Bematech MP-4000" Then
            Dim Bematechm As New Bematechm
            Return Bematechm.BM_Auditoria(desde, hasta, FuncionTrabajo)
        ElseIf ImpresoraGlobal = "Impresora Fiscal Vmax 221/222" Or ImpresoraGlobal = "Impresora Fiscal Vmax 221/222 OLD" Or ImpresoraGlobal = "Impresora Fiscal Vmax 280" Or ImpresoraGlobal = "Impresora Fiscal Vmax 580" Or ImpresoraGlobal = "Impresora Fiscal Vmax 300" Then
            Dim Vmax As New VMAX
            Return Vmax.VMAX_Auditoria(desde, hasta, FuncionTrabajo)
        ElseIf ImpresoraGlobal = "Impresora Fiscal Hasar" Then

        ElseIf ImpresoraGlobal = "Impresora Fiscal Hasar PA" Then
            MsgBox("¡Función No permitida para " & ImpresoraGlobal & "!", MsgBoxStyle.Exclamation, "Memoria de Auditoria")
            Return False
        ElseIf ImpresoraGlobal = "Impresora Fiscal Quorion MF" Then
            Dim Quorion As New quorion
            Return Quorion.QUO_Auditoria(desde, hasta, FuncionTrabajo)
        Else

        End If
        ' Names that matched no returning branch end here with False and no message.
        Return False
    End Function


End Class
