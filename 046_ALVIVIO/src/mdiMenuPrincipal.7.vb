Imports System.IO

Partial Public Class mdiMenuPrincipal
    Inherits Form

    ''' <summary>
    ''' Opens a level-2 code capture screen as an MDI child. The handlers for levels 3 to 6 repeat
    ''' this body and differ only in the title suffix, the gTablaN table and the Nivel value, so a
    ''' change here usually belongs in all five.
    ''' </summary>
    Private Sub HerCGCCapturaNivel2_Click(sender As Object, e As EventArgs) Handles HerCGCCapturaNivel2.Click
        ' Zero in gEstructuraGDC means no code-generator structure has been chosen yet. In that
        ' case the capture screen is never opened, and the user is sent to the generator
        ' configuration instead.
        If gEstructuraGDC = 0 Then
            MsgBox("No ha seleccionado una estructura para el generador de códigos." & vbNewLine & vbNewLine & "Ingrese a la opcion [Configurar Generador], y defina o seleccione una estructura ya existente para utilizar la captura.", MsgBoxStyle.Information, "SELECCIONE UNA ESTRUCTURA DE GENERACION DE CODIGO")
            Exit Sub
        End If
        ' Each click makes a new instance, so several capture windows for the same level can be
        ' open at once.
        Dim vtNCN As New frmCGCCapturaNivel
        ' Appends the level to the designer title. For example, a title "Captura de niveles "
        ' becomes "Captura de niveles. Nivel 2" because the trailing spaces are trimmed first.
        vtNCN.Text = vtNCN.Text.Trim() + ". Nivel 2"
        'Pasamos las propiedades al control de captura
        vtNCN.UcCapturaNiveles1.Servidor = gServer
        ' All connection and context values are set before Show, so they are already in place when
        ' the form's Load event runs.
        vtNCN.UcCapturaNiveles1.BaseDeDatos = gBaseDeDatos
        vtNCN.UcCapturaNiveles1.DGyCP = dsDGyCP
        ' gTablaN2 goes through ToString before Trim, so it need not be a String itself.
        vtNCN.UcCapturaNiveles1.Tabla = gTablaN2.ToString.Trim()
        vtNCN.UcCapturaNiveles1.Estructura = gEstructuraGDC
        vtNCN.UcCapturaNiveles1.Nivel = 2
        vtNCN.UcCapturaNiveles1.Usuario = gUsuario.Trim
        vtNCN.MdiParent = Me
        vtNCN.Show()
    End Sub

    ''' <summary>
    ''' Same flow as level 2, using gTablaN3 and Nivel 3.
    ''' </summary>
    Private Sub HerCGCCapturaNivel3_Click(sender As Object, e As EventArgs) Handles HerCGCCapturaNivel3.Click
        If gEstructuraGDC = 0 Then
            MsgBox("No ha seleccionado una estructura para el generador de códigos." & vbNewLine & vbNewLine & "Ingrese a la opcion [Configurar Generador], y defina o seleccione una estructura ya existente para utilizar la captura.", MsgBoxStyle.Information, "SELECCIONE UNA ESTRUCTURA DE GENERACION DE CODIGO")
            Exit Sub
        End If
        Dim vtNCN As New frmCGCCapturaNivel
        vtNCN.Text = vtNCN.Text.Trim() + ". Nivel 3"
        'Pasamos las propiedades al control de captura
        vtNCN.UcCapturaNiveles1.Servidor = gServer
        vtNCN.UcCapturaNiveles1.BaseDeDatos = gBaseDeDatos
        vtNCN.UcCapturaNiveles1.DGyCP = dsDGyCP
        vtNCN.UcCapturaNiveles1.Tabla = gTablaN3.ToString.Trim()
        vtNCN.UcCapturaNiveles1.Estructura = gEstructuraGDC
        vtNCN.UcCapturaNiveles1.Nivel = 3
        vtNCN.UcCapturaNiveles1.Usuario = gUsuario.Trim
        vtNCN.MdiParent = Me
        vtNCN.Show()
    End Sub

    ''' <summary>
    ''' Same flow as level 2, using gTablaN4 and Nivel 4.
    ''' </summary>
    Private Sub HerCGCCapturaNivel4_Click(sender As Object, e As EventArgs) Handles HerCGCCapturaNivel4.Click
        If gEstructuraGDC = 0 Then
            MsgBox("No ha seleccionado una estructura para el generador de códigos." & vbNewLine & vbNewLine & "Ingrese a la opcion [Configurar Generador], y defina o seleccione una estructura ya existente para utilizar la captura.", MsgBoxStyle.Information, "SELECCIONE UNA ESTRUCTURA DE GENERACION DE CODIGO")
            Exit Sub
        End If
        Dim vtNCN As New frmCGCCapturaNivel
        vtNCN.Text = vtNCN.Text.Trim() + ". Nivel 4"
        'Pasamos las propiedades al control de captura
        vtNCN.UcCapturaNiveles1.Servidor = gServer
        vtNCN.UcCapturaNiveles1.BaseDeDatos = gBaseDeDatos
        vtNCN.UcCapturaNiveles1.DGyCP = dsDGyCP
        vtNCN.UcCapturaNiveles1.Tabla = gTablaN4.ToString.Trim()
        vtNCN.UcCapturaNiveles1.Estructura = gEstructuraGDC
        vtNCN.UcCapturaNiveles1.Nivel = 4
        vtNCN.UcCapturaNiveles1.Usuario = gUsuario.Trim
        vtNCN.MdiParent = Me
        vtNCN.Show()
    End Sub

    ''' <summary>
    ''' Same flow as level 2, using gTablaN5 and Nivel 5.
    ''' </summary>
    Private Sub HerCGCCapturaNivel5_Click(sender As Object, e As EventArgs) Handles HerCGCCapturaNivel5.Click
        If gEstructuraGDC = 0 Then
            MsgBox("No ha seleccionado una estructura para el generador de códigos." & vbNewLine & vbNewLine & "Ingrese a la opcion [Configurar Generador], y defina o seleccione una estructura ya existente para utilizar la captura.", MsgBoxStyle.Information, "SELECCIONE UNA ESTRUCTURA DE GENERACION DE CODIGO")
            Exit Sub
        End If
        Dim vtNCN As New frmCGCCapturaNivel
        vtNCN.Text = vtNCN.Text.Trim() + ". Nivel 5"
        'Pasamos las propiedades al control de captura
        vtNCN.UcCapturaNiveles1.Servidor = gServer
        vtNCN.UcCapturaNiveles1.BaseDeDatos = gBaseDeDatos
        vtNCN.UcCapturaNiveles1.DGyCP = dsDGyCP
        vtNCN.UcCapturaNiveles1.Tabla = gTablaN5.ToString.Trim()
        vtNCN.UcCapturaNiveles1.Estructura = gEstructuraGDC
        vtNCN.UcCapturaNiveles1.Nivel = 5
        vtNCN.UcCapturaNiveles1.Usuario = gUsuario.Trim
        vtNCN.MdiParent = Me
        vtNCN.Show()
    End Sub

    ''' <summary>
    ''' Same flow as level 2, using gTablaN6 and Nivel 6.
    ''' </summary>
    Private Sub HerCGCCapturaNivel6_Click(sender As Object, e As EventArgs) Handles HerCGCCapturaNivel6.Click
        If gEstructuraGDC = 0 Then
            MsgBox("No ha seleccionado una estructura para el generador de códigos." & vbNewLine & vbNewLine & "Ingrese a la opcion [Configurar Generador], y defina o seleccione una estructura ya existente para utilizar la captura.", MsgBoxStyle.Information, "SELECCIONE UNA ESTRUCTURA DE GENERACION DE CODIGO")
            Exit Sub
        End If
        Dim vtNCN As New frmCGCCapturaNivel
        vtNCN.Text = vtNCN.Text.Trim() + ". Nivel 6"
        'Pasamos las propiedades al control de captura
        vtNCN.UcCapturaNiveles1.Servidor = gServer
        vtNCN.UcCapturaNiveles1.BaseDeDatos = gBaseDeDatos
        vtNCN.UcCapturaNiveles1.DGyCP = dsDGyCP
        vtNCN.UcCapturaNiveles1.Tabla = gTablaN6.ToString.Trim()
        vtNCN.UcCapturaNiveles1.Estructura = gEstructuraGDC
        vtNCN.UcCapturaNiveles1.Nivel = 6
        vtNCN.UcCapturaNiveles1.Usuario = gUsuario.Trim
        vtNCN.MdiParent = Me
        vtNCN.Show()
    End Sub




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
