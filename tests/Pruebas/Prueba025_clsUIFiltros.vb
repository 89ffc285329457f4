Imports Xunit

''' <summary>
''' 025_clsUIFiltros: the filter panel of the purchases report (090 places it as ucFiltroDivInt)
''' hands the report the period the user picks, and refuses a date range that ends before it
''' starts without asking the report to search (no database); the cash-flow report's period filter
''' keeps the year picked.
''' </summary>
Public Class Prueba025_clsUIFiltros

    Private Function Control(Of T As Control)(uc As Control, nombre As String) As T
        Return CType(uc.Controls.Find(nombre, True)(0), T)
    End Function

    Private Function FiltroComoLoPoneElReporte() As clsUIFiltros.ucFiltroDivInt
        Dim uc As New clsUIFiltros.ucFiltroDivInt
        uc.SRV = "localhost"
        uc.BDD = "AVI7"
        uc.DGyCP = New DataSet
        uc.Formulario = "CPA"
        uc.VideoTutorial = ""
        uc.Almacen = 1
        uc.AlmacenNombre = "MATRIZ"
        uc.NombreDeUsuario = "PRUEBAS"
        uc.InicializarControl()
        Control(Of ComboBox)(uc, "cmbOrden").SelectedIndex = 0
        Control(Of ComboBox)(uc, "cmbDireccion").SelectedIndex = 0
        Return uc
    End Function

    <Fact>
    Public Sub ElReporteRecibeElBimestreElegido()
        Using uc = FiltroComoLoPoneElReporte()
            Dim Busquedas As Integer = 0
            AddHandler uc.BuscandoInformacion, Sub() Busquedas += 1
            Control(Of RadioButton)(uc, "rbtnPeriodos").Checked = True
            Control(Of ComboBox)(uc, "cmbTipoPeriodo").SelectedIndex = 1
            Control(Of ComboBox)(uc, "cmbPeriodo").SelectedIndex = 2
            Control(Of NumericUpDown)(uc, "nudAño").Value = 2025

            Control(Of Button)(uc, "btnBuscar").PerformClick()

            Assert.Equal(1, Busquedas)
            Assert.Equal(1, CInt(uc.TipoDeSeleccion))
            ' Bimestral is period type 2; its third period, Mayo_Junio, is 3.
            Assert.Equal(2, CInt(uc.TipoDePeriodo))
            Assert.Equal(3, CInt(uc.Periodo))
            Assert.Equal(2025, uc.Año)
        End Using
    End Sub

    <Fact>
    Public Sub UnRangoQueTerminaAntesDeEmpezarNoSeBusca()
        Using uc = FiltroComoLoPoneElReporte()
            Dim Busquedas As Integer = 0
            AddHandler uc.BuscandoInformacion, Sub() Busquedas += 1
            Control(Of RadioButton)(uc, "rbtnFechas").Checked = True
            Control(Of DateTimePicker)(uc, "dtpFechaInicia").Value = New Date(2025, 3, 10)
            Control(Of DateTimePicker)(uc, "dtpFechaTermina").Value = New Date(2025, 3, 1)

            Using Contestador As New ContestadorDeMensajes
                Control(Of Button)(uc, "btnBuscar").PerformClick()
                Assert.Single(Contestador.Mensajes)
            End Using
            Assert.Equal(0, Busquedas)
        End Using
    End Sub

    ''' <summary>
    ''' Almacenes > Reportes > Generales > Flujo de efectivo: the year picked as the period, then the
    ''' date range, then the period again: the year is still the period searched.
    ''' </summary>
    <Fact>
    Public Sub ElAñoSigueElegidoTrasElRangoDeFechas()
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Sesion.Iniciar()
            Dim f = PruebaReportes.AbrirReporte(mdi, "AlmRepGenFlujoDeEfectivo", "frmRptFlujoEfectivo")
            Control(Of RadioButton)(f, "rbtnPeriodos").Checked = True
            Control(Of ComboBox)(f, "cmbTipoPeriodo").Text = "Anual"
            Control(Of RadioButton)(f, "rbtnFechas").Checked = True
            Control(Of RadioButton)(f, "rbtnPeriodos").Checked = True
            Control(Of NumericUpDown)(f, "nudAño").Value = 2031
            Control(Of ComboBox)(f, "cmbOrden").Text = "Importe"
            Control(Of ComboBox)(f, "cmbDireccion").Text = "Ascendente"
            Control(Of Button)(f, "btnBuscar").PerformClick()
            Application.DoEvents()
            Assert.Empty(contestador.Mensajes)
            Assert.Equal({"DescripcionPeriodo|ANUAL"}, PruebaReportes.Mostrado(f, "Parametros"))
            f.Close()
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Ventas > Reportes > General de ventas (top-N offered, comparison not): "Solo los primeros"
    ''' ticked with 5 gives the five largest of the six products sold; unticked again, all six.
    ''' </summary>
    <Fact>
    Public Sub GeneralDeVentasSoloLosPrimeros()
        PruebaReportes.Ejecutar("REPLACE INTO AVI015PRO (Producto, Descripcion, Departamento) VALUES ('R5', 'BROCHA', 902), ('R6', 'LIJA', 902), ('R7', 'CLAVO', 901)")
        PruebaReportes.EscribirVentas("2031-03-05 10:00|901|1|R1:1:10,R2:1:20,R3:1:30,R5:1:40,R6:1:50,R7:1:60")
        Using contestador As New ContestadorDeMensajes
            Dim mdi = Sesion.Iniciar()
            Dim f = PruebaReportes.AbrirReporte(mdi, "VenRepGeneralDeVentas", "frmRptGeneralDeVentas")
            Control(Of RadioButton)(f, "rbtnFechas").Checked = True
            Control(Of DateTimePicker)(f, "dtpFechaInicia").Value = New Date(2031, 3, 1)
            Control(Of DateTimePicker)(f, "dtpFechaTermina").Value = New Date(2031, 3, 31)
            For Each filtro In {"Departamento", "Familia", "Marca", "Talla", "Color", "Modelo"}
                Control(Of Button)(f, "btnBorrar" & filtro).PerformClick()
            Next
            Control(Of ComboBox)(f, "cmbOrden").Text = "Importe"
            Control(Of ComboBox)(f, "cmbDireccion").Text = "Descendente"
            Control(Of CheckBox)(f, "chbPrimeros").Checked = True
            Control(Of NumericUpDown)(f, "nudPrimeros").Value = 5
            Control(Of Button)(f, "btnBuscar").PerformClick()
            Application.DoEvents()
            Assert.Empty(contestador.Mensajes)
            Assert.Equal({"R7", "R6", "R5", "R3", "R2"}, PruebaReportes.Mostrado(f, "Ventas").Select(Function(r) r.Split("|"c)(0)).ToArray())
            Control(Of CheckBox)(f, "chbPrimeros").Checked = False
            Control(Of Button)(f, "btnBuscar").PerformClick()
            Application.DoEvents()
            Assert.Equal(6, PruebaReportes.Mostrado(f, "Ventas").Length)
            f.Close()
            mdi.Dispose()
        End Using
    End Sub

End Class
