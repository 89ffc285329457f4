Imports System.IO

Partial Public Class mdiMenuPrincipal
    Inherits Form









    Private Sub HerrVerBarraDeHerramientas_Click(sender As Object, e As EventArgs) Handles HerrVerBarraDeHerramientas.Click
    End Sub

    Private Sub HerrCEConfigurarEsteEquipo_Click(sender As Object, e As EventArgs) Handles HerrCEConfigurarEsteEquipo.Click

    End Sub


    ''' <summary>
    ''' Counts open cash-register forms, meaning forms of type frmCaja whose Name is "frmCaja", and
    ''' returns that count. NumeroDeCaja and FechaDeOperacion get the values of the last match in
    ''' Application.OpenForms order, and Caja0 gets the last match whose Tag is "0".
    ''' </summary>
    Private Function VerificaSiHayCajasAbiertas(ByRef NumeroDeCaja As Integer,
    ByRef FechaDeOperacion As Date,
    ByRef Caja0 As frmCaja) As Integer
        Dim pResultado As Integer = 0

        ' Caja0 is reset first, so a caller never keeps a stale reference. NumeroDeCaja and
        ' FechaDeOperacion are left unchanged when no form matches, so callers must check the
        ' returned count.
        Caja0 = Nothing
        For Each vtCaja As frmCaja In Windows.Forms.Application.OpenForms().OfType(Of frmCaja)
            If vtCaja.Name.Trim() = "frmCaja" Then
                NumeroDeCaja = vtCaja.NumeroDeCaja
                FechaDeOperacion = vtCaja.FechaDeOperacion
                ' Example: two open registers, the first tagged "0" and the second "1", return 2.
                ' Caja0 then points at the first, while NumeroDeCaja and FechaDeOperacion come
                ' from the second.
                If vtCaja.Tag = "0" Then
                    Caja0 = vtCaja
                End If
                pResultado = pResultado + 1
            End If
        Next

        Return pResultado

    End Function

    ''' <summary>
    ''' Same counting rule as VerificaSiHayCajasAbiertas, applied to frmCotizador forms: the number
    ''' comes from the last match, and Cotizador0 is the last match tagged "0".
    ''' </summary>
    Private Function VerificaSiHayCotizadoresAbiertos(ByRef NumeroDeCotizador As Integer,
    ByRef Cotizador0 As frmCotizador) As Integer
        Dim pResultado As Integer = 0

        Cotizador0 = Nothing
        For Each vtCotizador As frmCotizador In Windows.Forms.Application.OpenForms().OfType(Of frmCotizador)
            If vtCotizador.Name.Trim() = "frmCotizador" Then
                NumeroDeCotizador = vtCotizador.NumeroDeCotizador
                If vtCotizador.Tag = "0" Then
                    Cotizador0 = vtCotizador
                End If
                pResultado = pResultado + 1
            End If
        Next

        Return pResultado

    End Function





End Class
