Imports Xunit

''' <summary>
''' 025_clsUIFiltros: the filter panel of the purchases report (090 places it as ucFiltroDivInt)
''' hands the report the period the user picks, and refuses a date range that ends before it
''' starts without asking the report to search (no database).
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

End Class
