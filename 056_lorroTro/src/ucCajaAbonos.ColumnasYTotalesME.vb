Partial Public Class ucCajaAbonos
	Inherits System.Windows.Forms.UserControl

	' control de columnas de las tablas Nacional y Extranjera en el datagrid

	''' <summary>
	''' Toggles the grid between currencies: True shows the foreign-currency (ME) column of each
	''' pair and hides its local-currency (MN) twin, False does the reverse, so exactly one column
	''' of every pair stays visible.
	''' </summary>
	Private Sub MostrarColumnasME(ByVal Mostrar As Boolean)
		' Columns 3/4 and 8/9 are written as literals, not constants, so they must be edited by
		' hand if the grid's column order changes.
		dgvAbonos.Columns(3).Visible = Mostrar 'Precio Lista ME
		dgvAbonos.Columns(8).Visible = Mostrar 'Precio ME
		dgvAbonos.Columns(ga_Interes).Visible = Mostrar 'Interes ME
		dgvAbonos.Columns(ga_InteresMoratorio).Visible = Mostrar 'InteresMoratorio ME
		dgvAbonos.Columns(ga_GastosCobranza).Visible = Mostrar 'GastosCobranza ME
		' Index 16 has no constant; it is the foreign-currency partner of ga_BonificacionIMN (17),
		' following the same n / n+1 pattern.
		dgvAbonos.Columns(16).Visible = Mostrar ' Bonificación PpalME 
		dgvAbonos.Columns(ga_BonificacionIM).Visible = Mostrar 'BCGMora ME 
		dgvAbonos.Columns(ga_BonificacionGC).Visible = Mostrar 'BCGGCob ME
		dgvAbonos.Columns(ga_Saldo).Visible = Mostrar 'SaldoME

		' Using Not Mostrar keeps the pairs opposite: with Mostrar = True, column 3 is shown and 4
		' hidden; with False, 4 is shown and 3 hidden. Columns 0–2 and 5–7 are never touched and
		' keep whatever visibility they had.
		dgvAbonos.Columns(4).Visible = Not Mostrar 'Precio Lista MN 
		dgvAbonos.Columns(9).Visible = Not Mostrar 'Precio MN 
		dgvAbonos.Columns(ga_InteresMN).Visible = Not Mostrar 'Interes MN
		dgvAbonos.Columns(ga_InteresMoratorioMN).Visible = Not Mostrar 'InteresMoratorio MN
		dgvAbonos.Columns(ga_GastosCobranzaMN).Visible = Not Mostrar 'GastosCobranza MN
		dgvAbonos.Columns(ga_BonificacionIMN).Visible = Not Mostrar 'BonificacionPpalMN
		dgvAbonos.Columns(ga_BonificacionIMMN).Visible = Not Mostrar 'BCGMoraMN
		dgvAbonos.Columns(ga_BonificacionGCMN).Visible = Not Mostrar 'BCGGCobMN
		dgvAbonos.Columns(ga_SaldoMN).Visible = Not Mostrar 'SaldoMN 
		' Refresh repaints the grid at once instead of waiting for the next paint message, so the
		' switch is visible immediately.
		dgvAbonos.Refresh()
	End Sub

	''' <summary>
	''' Same currency toggle for the totals boxes: True shows the unsuffixed foreign-currency boxes
	''' and hides their MN twins, False the opposite.
	''' </summary>
	Private Sub MostrarTotalesME(ByVal Mostrar As Boolean)
		tbSaldoVencido.Visible = Mostrar 'SaldoVencido
		tbSaldoPorVencer.Visible = Mostrar	 'SaldoPorVencer
		tbInteres.Visible = Mostrar	 'Interes
		tbInteresMoratorio.Visible = Mostrar	 'InteresMoratorio
		tbGastosCobranza.Visible = Mostrar	 'GastosCobranza
		tbBonificacionI.Visible = Mostrar	 'BonificacionPpal
		tbBonificacionGC.Visible = Mostrar	 'BCGitoGCob
		tbTotalAdeudo.Visible = Mostrar	 'TotalAdeudo
		tbTotalAPagar.Visible = Mostrar	 'TotalAPagar

		' Each MN box gets the opposite of its foreign-currency twin, so with Mostrar = False only
		' the local-currency totals are visible.
		tbSaldoVencidoMN.Visible = Not Mostrar 'SaldoVencidoMN
		tbSaldoPorVencerMN.Visible = Not Mostrar	 'SaldoPorVencerMN
		tbInteresMN.Visible = Not Mostrar	 'InteresMN
		tbInteresMoratorioMN.Visible = Not Mostrar	 'InteresMoratorioMN
		tbGastosCobranzaMN.Visible = Not Mostrar	 'GastosCobranzaMN
		tbBonificacionIMN.Visible = Not Mostrar	 'BonificacionPpalMN
		tbBonificacionGCMN.Visible = Not Mostrar	 'BCGitoGCobMN
		tbTotalAdeudoMN.Visible = Not Mostrar	 'TotalAdeudoMN
		tbTotalAPagarMN.Visible = Not Mostrar	 'TotalAPagarMN 

		' Each box is repainted synchronously; the order of these calls does not affect the
		' result.
		tbSaldoVencido.Refresh()
		tbSaldoPorVencer.Refresh()
		tbInteres.Refresh()
		tbInteresMoratorio.Refresh()
		tbGastosCobranza.Refresh()
		tbBonificacionI.Refresh()
		tbBonificacionGC.Refresh()
		tbTotalAdeudo.Refresh()
		tbTotalAPagar.Refresh()

		tbSaldoVencidoMN.Refresh()
		tbSaldoPorVencerMN.Refresh()
		tbInteresMN.Refresh()
		tbInteresMoratorioMN.Refresh()
		tbGastosCobranzaMN.Refresh()
		tbBonificacionIMN.Refresh()
		tbBonificacionGCMN.Refresh()
		tbTotalAdeudoMN.Refresh()
		tbTotalAPagarMN.Refresh()

	End Sub

End Class
