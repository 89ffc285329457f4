Imports aviCajas.clsProcFoCAja
Imports clsAVI7N.clsDatos
Imports syroLia

Partial Public Class mdiMenuPrincipal
    Inherits System.Windows.Forms.Form

#Region "Menu Venta Pago de Servicios"

    ''' <summary>
    ''' Opens a cash-register window for service payments. If the check finds no open register, the
    ''' user first picks a register and its printers in a modal dialog, then records the opening
    ''' cash fund in a second modal dialog. Only after that does a maximized, non-modal register
    ''' window open, titled with a principal/virtual instance label.
    ''' </summary>
    Private Sub VenPDCPagoDeServicios_Click(sender As Object, e As EventArgs) Handles VenPSPagoDeServicios.Click

        ' Passed to VerificaSiHayCajasAbiertas together with cXCaja and the operating date; this
        ' method never reads it afterwards.
        Dim fCaja As Object = Nothing
        ' Register number; zero means no register was chosen. The fund dialog and the register
        ' window each open only when it is greater than zero.
        Dim cXCaja As Integer = 0
        ' The printer objects and the 48/58/80 flags keep these defaults (Nothing/False) unless
        ' the opening dialog closes with "A". They are then passed unchanged to the register
        ' window.
        Dim ImpresoraT1 As Object = Nothing
        Dim ITT48 As Boolean = False
        Dim ITT58 As Boolean = False
        Dim ITT80 As Boolean = False
        Dim ImpresoraT2 As Object = Nothing
        Dim IMT48 As Boolean = False
        Dim IMT58 As Boolean = False
        Dim IMT80 As Boolean = False
        Dim ImpresoraD As Object = Nothing
        Dim InstanciaDeCaja As Object = 0

        If IsNothing(FechaDeOperacion) Then : FechaDeOperacion = Now : End If

        Dim Abierto As Integer = VerificaSiHayCajasAbiertas(cXCaja, FechaDeOperacion, fCaja)

        ' When no register is open, the instance counter restarts at -1. The increment before the
        ' title is built then yields 0, which labels the first window PRINCIPAL.
        If Abierto = 0 Then : gInstanciaDeCaja = -1 : End If

        If Abierto = 0 Then
            Dim FrmFCaja1 As New frmAbrirCaja
            With FrmFCaja1
                .UcPuntoDeVentaConfiguracion1.SVR = gServer
                .UcPuntoDeVentaConfiguracion1.BDD = gBaseDeDatos
                .UcPuntoDeVentaConfiguracion1.DGyCP = dsDGyCP
                .UcPuntoDeVentaConfiguracion1.FechaDeOperacion = Now
                .UcPuntoDeVentaConfiguracion1.Almacen = gAlmacen
                .UcPuntoDeVentaConfiguracion1.Programa = "PS"

                ' IniciarControl is called only after server, database, DGyCP, date, warehouse and
                ' program code are set, so the control starts with all of them available.
                .UcPuntoDeVentaConfiguracion1.IniciarControl()

                .StartPosition = FormStartPosition.CenterScreen

                ' Modal: execution waits here until the user closes the dialog, so the values read
                ' below reflect the user's final choices.
                .ShowDialog(Me)

                ' Only the "A" exit result copies the selected register, date, status and printer
                ' settings. Any other exit leaves cXCaja as it was, and with the initial 0 no fund
                ' dialog or register window follows.
                If .UcPuntoDeVentaConfiguracion1.Salir = "A" Then
                    FechaDeOperacion = .UcPuntoDeVentaConfiguracion1.FechaDeOperacion
                    cXCaja = .UcPuntoDeVentaConfiguracion1.CajaSeleccionada
                    Dim Estatus As Integer = .UcPuntoDeVentaConfiguracion1.Estatus
                    Dim Imprimir As Boolean = .UcPuntoDeVentaConfiguracion1.MostrarImpresion
                    ImpresoraT1 = .UcPuntoDeVentaConfiguracion1.ImpresoraT1
                    ITT48 = .UcPuntoDeVentaConfiguracion1.ITT48
                    ITT58 = .UcPuntoDeVentaConfiguracion1.ITT58
                    ITT80 = .UcPuntoDeVentaConfiguracion1.ITT80
                    ImpresoraT2 = .UcPuntoDeVentaConfiguracion1.ImpresoraT2
                    IMT48 = .UcPuntoDeVentaConfiguracion1.IMT48
                    IMT58 = .UcPuntoDeVentaConfiguracion1.IMT58
                    IMT80 = .UcPuntoDeVentaConfiguracion1.IMT80
                    ImpresoraD = .UcPuntoDeVentaConfiguracion1.ImpresoraD
                End If
            End With

            ' Disposed only after all needed values have been copied out. A form shown with
            ' ShowDialog is not disposed automatically when it closes.
            FrmFCaja1.Dispose()

            ' The opening cash fund is captured modally for the chosen register and date before
            ' the register window is created. A fresh session therefore always passes through this
            ' dialog first.
            If cXCaja > 0 Then
                Dim frmf As New frmFondoDeCaja
                With frmf
                    .UcFondoDeCaja1.Almacen = gAlmacen
                    .UcFondoDeCaja1.Caja = cXCaja
                    .UcFondoDeCaja1.FechaDeOperacion = FechaDeOperacion
                    .UcFondoDeCaja1.Servidor = gServer
                    .UcFondoDeCaja1.BaseDeDatos = gBaseDeDatos
                    .UcFondoDeCaja1.IniciarControl()

                    .StartPosition = FormStartPosition.CenterScreen
                    .ShowDialog(Me)
                    ' Disposed inside the With block right after the modal dialog returns; nothing
                    ' is read back from the fund control.
                    .Dispose()

                End With
            End If
        End If

        If cXCaja > 0 Then
            Dim frmCE As New frmCajaEgresos

            ' Every property, including all printer settings, is assigned before
            ' LecturasYAsignacionesIniciales runs. That call comes last so the initial reads see
            ' the full configuration.
            With frmCE.UcCajaEgresos1
                .FechaDeOperacion = FechaDeOperacion
                .Servidor = gServer
                .BaseDeDatos = gBaseDeDatos
                .DGyCP = dsDGyCP
                .Almacen = gAlmacen
                .Caja = cXCaja
                .MonedaNacional = gMonedaNacional
                .Usuario = gNombre
                .ImpresoraT1 = ImpresoraT1
                .ITT48 = ITT48
                .ITT58 = ITT58
                .ITT80 = ITT80
                .ImpresoraT2 = ImpresoraT2
                .IMT48 = IMT48
                .IMT58 = IMT58
                .IMT80 = IMT80
                .ImpresoraD = ImpresoraD
                .LecturasYAsignacionesIniciales()
            End With


            frmCE.WindowState = FormWindowState.Maximized

            ' Each new register window increments the global counter. Example: the first session
            ' after a reset goes from -1 to 0 (PRINCIPAL). A later click while a register is
            ' already open goes from 0 to 1 and gives "VIRTUAL 01".
            gInstanciaDeCaja = gInstanciaDeCaja + 1

            ' Only counter values above zero get the VIRTUAL label, padded to two digits by the
            ' "00" format (3 becomes "03").
            If gInstanciaDeCaja > 0 Then
                InstanciaDeCaja = "VIRTUAL " & Format(gInstanciaDeCaja, "00")
            Else : InstanciaDeCaja = "PRINCIPAL"
            End If

            ' Builds the title from the register number padded to three digits (7 becomes "007"),
            ' the instance label, the upper-cased trimmed user name and the operating date as
            ' yyyy-MM-dd.
            frmCE.Text = "CAJA " & Format(cXCaja, "000") & " " & InstanciaDeCaja & " USUARIO:[" & gNombre.ToUpper.Trim & "] FECHA DE OPERACION:[" & Format(FechaDeOperacion, "yyyy-MM-dd") & "]"
            ' The window keeps its instance number in Tag, so each open register window can be
            ' told apart by it.
            frmCE.Tag = gInstanciaDeCaja

            frmCE.WindowState = FormWindowState.Maximized
            ' Shown non-modally and without MdiParent, so the register runs as its own top-level
            ' window and the menu stays usable for further sessions.
            frmCE.Show()
        End If
    End Sub


#End Region

#Region "Ventas / Reportes"

#Region "Movimientos de Caja"


    Private Sub VenRepResumenDeMovimientos_Click(sender As Object, e As EventArgs) Handles VenRepResumenDeMovimientos.Click

    End Sub

#End Region

#Region "Ventas de Famacia"

    Private Sub VenRepReportePorFormaDePago_Click(sender As Object, e As EventArgs) Handles VenRepMetodoYFormaDePago.Click

    End Sub

    Private Sub VenRepReporteDeUtilidadPorVentas_Click(sender As Object, e As EventArgs) Handles VenRepUtilidadPorVentas.Click

    End Sub

    Private Sub VenRepReporteDeComisionPorVentas_Click(sender As Object, e As EventArgs) Handles VenRepComisionPorVentas.Click

    End Sub

#End Region


#End Region


#Region "Facturacion"
    Private Sub FacFacturaGlobal_Click(sender As Object, e As EventArgs) Handles FacFacturaGlobal.Click

    End Sub

    Private Sub FacCancelarFacturaGlobal_Click(sender As Object, e As EventArgs) Handles FacCancelarFacturaGlobal.Click

    End Sub

    Private Sub FacReimprimirFactura_Click(sender As Object, e As EventArgs) Handles FacFacturasCanceladas.Click

    End Sub

    Private Sub FacRDFFacturasEmitidas_Click(sender As Object, e As EventArgs) Handles FacRDFFacturasEmitidas.Click

    End Sub

    Private Sub FacRDFFacturasCanceladas_Click(sender As Object, e As EventArgs) Handles FacRDFFacturasCanceladas.Click

    End Sub

    Private Sub FacCDFacturasPUE_Click(sender As Object, e As EventArgs) Handles FacCDFacturasPUE.Click

    End Sub

    Private Sub FacCDFacturasPPD_Click(sender As Object, e As EventArgs) Handles FacCDFacturasPPD.Click

    End Sub

    Private Sub FacCDCancelaciones_Click(sender As Object, e As EventArgs) Handles FacCDCancelaciones.Click

    End Sub

    Private Sub FacCDFacturasGlobales_Click(sender As Object, e As EventArgs) Handles FacCDFacturasGlobales.Click

    End Sub


#End Region

#Region "Banca"


    Private Sub TerBanTDMHistorialDeTiposDeCambio_Click(sender As Object, e As EventArgs) Handles TerBanTDMHistorialDeTiposDeCambio.Click

    End Sub

#End Region


#Region "Clientes"

    Private Sub TerCliSubClientes_Click(sender As Object, e As EventArgs) Handles TerCliSubClientes.Click

    End Sub

    Private Sub TerCliCuentasPorCobrar_Click(sender As Object, e As EventArgs) Handles TerCliCuentasPorCobrar.Click
        ' Delegates the work to CuentasPorCobrar.
        CuentasPorCobrar()
    End Sub




    Private Sub TerCliDevReporteDeNotasDeCredito_Click(sender As Object, e As EventArgs) Handles TerCliDevReporteDeNotasDeCredito.Click

    End Sub


#End Region

#Region "Transportistas"
    Private Sub TerTraCartaPorte_Click(sender As Object, e As EventArgs) Handles TerTraCartaPorte.Click

    End Sub

    Private Sub TerTraReportes_Click(sender As Object, e As EventArgs) Handles TerTraReportes.Click

    End Sub

#End Region
#Region "Nomina"


    Private Sub PerCatPercepciones_Click(sender As Object, e As EventArgs) Handles PerCatPercepciones.Click

    End Sub

    Private Sub PerCatDeducciones_Click(sender As Object, e As EventArgs) Handles PerCatDeducciones.Click

    End Sub

    Private Sub PerBitacoraES_Click(sender As Object, e As EventArgs) Handles PerBitacoraES.Click

    End Sub


#End Region

#Region "Herramientas/Generador de Codigo"


#End Region

End Class
