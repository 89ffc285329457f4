Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class mdiMenuPrincipal
    Inherits System.Windows.Forms.Form

#Region "CUENTAS POR COBRAR"

    Private Sub CuentasPorCobrar()
        Dim Caja As Object = Nothing
        Dim NumeroDeCaja As Integer = 0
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
        If IsNothing(FechaDeOperacion) = True Then FechaDeOperacion = Now
        Dim CajasAbiertas As Integer = VerificaSiHayCajasAbiertas(NumeroDeCaja, FechaDeOperacion, Caja)
        If CajasAbiertas = 0 Then gInstanciaDeCaja = -1
        If CajasAbiertas = 0 Then
            Dim AbrirCaja As New frmAbrirCaja
            With AbrirCaja
                .UcPuntoDeVentaConfiguracion1.SVR = gServer
                .UcPuntoDeVentaConfiguracion1.BDD = gBaseDeDatos
                .UcPuntoDeVentaConfiguracion1.DGyCP = dsDGyCP
                .UcPuntoDeVentaConfiguracion1.FechaDeOperacion = Now
                .UcPuntoDeVentaConfiguracion1.Almacen = gAlmacen
                .UcPuntoDeVentaConfiguracion1.Programa = "CXC"
                .UcPuntoDeVentaConfiguracion1.IniciarControl()
                .StartPosition = FormStartPosition.CenterScreen
                .ShowDialog(Me)
                If .UcPuntoDeVentaConfiguracion1.Salir = "A" Then
                    FechaDeOperacion = .UcPuntoDeVentaConfiguracion1.FechaDeOperacion
                    NumeroDeCaja = .UcPuntoDeVentaConfiguracion1.CajaSeleccionada
                    Dim Est As Object = .UcPuntoDeVentaConfiguracion1.Estatus
                    Dim Imp As Object = .UcPuntoDeVentaConfiguracion1.MostrarImpresion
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
            AbrirCaja.Dispose()
            If NumeroDeCaja > 0 Then
                Dim NFC As New frmFondoDeCaja
                With NFC
                    .UcFondoDeCaja1.Almacen = gAlmacen
                    .UcFondoDeCaja1.Caja = NumeroDeCaja
                    .UcFondoDeCaja1.FechaDeOperacion = FechaDeOperacion
                    .UcFondoDeCaja1.Servidor = gServer
                    .UcFondoDeCaja1.BaseDeDatos = gBaseDeDatos
                    .UcFondoDeCaja1.IniciarControl()
                    .StartPosition = FormStartPosition.CenterScreen
                    .ShowDialog(Me)
                    If .UcFondoDeCaja1.TotalEfectivo <= 0 Then NumeroDeCaja = 0
                End With
                NFC.Dispose()
            End If
        End If
        If NumeroDeCaja > 0 Then
            Dim NCCxC As New frmAbonarCreditos
            With NCCxC
                .UcCajaAbonos1.FechaDeOperacion = FechaDeOperacion
                .UcCajaAbonos1.Servidor = gServer
                .UcCajaAbonos1.BaseDeDatos = gBaseDeDatos
                .UcCajaAbonos1.DGyCP = dsDGyCP
                .UcCajaAbonos1.Almacen = gAlmacen
                .UcCajaAbonos1.Caja = NumeroDeCaja
                .UcCajaAbonos1.MonedaNacional = gMonedaNacional
                .UcCajaAbonos1.Usuario = gNombre
                .UcCajaAbonos1.ImpresoraT1 = ImpresoraT1
                .UcCajaAbonos1.ITT48 = ITT48
                .UcCajaAbonos1.ITT58 = ITT58
                .UcCajaAbonos1.ITT80 = ITT80
                .UcCajaAbonos1.ImpresoraT2 = ImpresoraT2
                .UcCajaAbonos1.IMT48 = IMT48
                .UcCajaAbonos1.IMT58 = IMT58
                .UcCajaAbonos1.IMT80 = IMT80
                .UcCajaAbonos1.ImpresoraD = ImpresoraD
                .UcCajaAbonos1.LecturasYAsignacionesIniciales()
                .WindowState = FormWindowState.Maximized
                gInstanciaDeCaja = gInstanciaDeCaja + 1
                If gInstanciaDeCaja > 0 Then
                    InstanciaDeCaja = "VIRTUAL " & Format(gInstanciaDeCaja, "00")
                Else
                    InstanciaDeCaja = "PRINCIPAL"
                End If
                .Text = "CAJA " & Format(NumeroDeCaja, "000") & " " & InstanciaDeCaja & " USUARIO:[" & gNombre.ToUpper.Trim & "] FECHA DE OPERACION:[" & Format(FechaDeOperacion, "yyyy-MM-dd") & "]"
                .Tag = gInstanciaDeCaja
                .WindowState = FormWindowState.Maximized
                .Show()
            End With
        End If
    End Sub
#End Region




#Region "VISTAS PARA REPORTES DE COMPRAS"



#End Region

End Class
