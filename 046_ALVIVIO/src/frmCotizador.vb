Imports System.ComponentModel

''' <summary>
''' Quote window that shares the gInstanciaDeCotizador count and refuses to close while
''' later-numbered quote windows stay open. Its Tag holds its number, with 0 for the main window. On
''' closing it parses its own Tag and counts the open frmCotizador windows whose Tag is above 0. The
''' main window closes only when that count is zero, and then clears gCotizadorAbierto.
''' </summary>
Public Class frmCotizador
    Private pInstanciaDescontada As Boolean = False
    Private Sub frmCotizador_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        If Not pInstanciaDescontada Then gInstanciaDeCotizador -= 1
        pInstanciaDescontada = True
    End Sub
    Private Sub frmCotizador_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        Dim SubCaja As Integer = 0
        Dim Contador As Integer = 0
        Dim NumeroDeCotizador As Integer = 0
        SubCaja = 0
        NumeroDeCotizador = Integer.Parse(Me.Tag)

        Try
            For Each f As Form In My.Application.OpenForms.OfType(Of frmCotizador)()
                If f.Name = "frmCotizador" AndAlso Integer.Parse(f.Tag) > 0 Then
                    Contador += 1
                End If
            Next
        Catch ex As Exception
            ' If any window's Tag fails to parse, both values reset, so this window is treated as
            ' the main one with none open.
            Contador = 0
            NumeroDeCotizador = 0
        End Try

        If NumeroDeCotizador = 0 Then
            If Contador > 0 Then
                MsgBox("Tiene " & Contador & " Cotizador(es) virtual(es) abierto(s). Cierre los cotizadores virtuales antes de cerrar el cotizador principal.", vbCritical, "COTIZADORES VIRTUALES ABIERTOS")
                e.Cancel = True
            Else
                CerrarCotizador(NumeroDeCotizador)
                gCotizadorAbierto = False
            End If
        Else
            ' Example: with windows 1, 2 and 3 open the count is 3, so window 2 is refused while
            ' window 3 may close.
            If NumeroDeCotizador < Contador Then
                MsgBox("Tiene " & Contador & " Cotizador(es) virtual(es) abierto(s). Cierre el cotizador virtual [" & (SubCaja & "." & NumeroDeCotizador + 1).ToString & "] antes de cerrar el cotizador [" & (SubCaja & "." & NumeroDeCotizador).ToString & "].", vbCritical, "COTIZADORES VIRTUALES ABIERTOS")
                e.Cancel = True
            Else
                If Not pInstanciaDescontada Then gInstanciaDeCotizador -= 1
                pInstanciaDescontada = True
            End If
        End If

    End Sub
    Private Sub CerrarCotizador(SubCaja As Integer)
        If Not pInstanciaDescontada Then gInstanciaDeCotizador -= 1
        pInstanciaDescontada = True
    End Sub

    Private Sub DesmarcarElCotizador(Cotizador As Integer)
    End Sub

    Private Sub UcCotizador1_TamañoMediano() Handles UcCotizador1.TamañoMediano
        Me.WindowState = FormWindowState.Normal
    End Sub

    Private pNumeroDeCotizador As Integer = 0
    Property NumeroDeCotizador() As Integer
        Get
            Return pNumeroDeCotizador
        End Get

        Set(ByVal Value As Integer)
            pNumeroDeCotizador = Value
        End Set
    End Property

End Class
