Imports clsAVI7N
''' <summary>
''' The SAT currencies list (Terceros > Bancos > Tipos de moneda > Catálogo), written from 046's
''' call and the sibling lists: the grid lists SAT.SATMoneda through ProcesarCatalogo, and Nuevo,
''' Modificar and Borrar open frmSATTipoDeMoneda (ucSATTipoDeMoneda) on the selected currency to
''' register, change or delete its exchange rate (operation codes 2, 3 and 4).
''' </summary>
Public Class ucSATTiposDeMoneda
    Private pBDD As String = ""
    Private pSRV As String = ""
    Private pDGyCP As New DataSet
    Private gRenglon As Integer = 0

    Private oAccBDD As New clsAVI7N.clsAccesarBdD

    Public WriteOnly Property SRV() As String
        Set(ByVal value As String)
            pSRV = value
        End Set
    End Property

    Public WriteOnly Property BDD() As String
        Set(ByVal value As String)
            pBDD = value
        End Set
    End Property

    Public WriteOnly Property DGyCP() As DataSet
        Set(ByVal value As DataSet)
            pDGyCP = value
        End Set
    End Property

    Private Sub ucSATTiposDeMoneda_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        btnConsultar.Visible = False
        BuscarInformacion()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub dgvMonedas_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMonedas.RowEnter
        gRenglon = e.RowIndex
    End Sub

    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        BuscarInformacion()
    End Sub

    Private Sub tbBuscar_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbBuscar.KeyPress
        If e.KeyChar = Chr(13) Then BuscarInformacion()
    End Sub

    Private Sub btnNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNuevo.Click
        AbrirRegistro(AgregandoRegistro)
    End Sub

    Private Sub btnModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModificar.Click
        AbrirRegistro(ModificandoRegistro)
    End Sub

    Private Sub btnBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorrar.Click
        AbrirRegistro(BorrandoRegistro)
    End Sub

    ''' <summary>Loads the SAT currencies whose code or description holds the search text (quotes doubled).</summary>
    Private Sub BuscarInformacion()
        Dim Texto As String = tbBuscar.Text.Trim.Replace("'", "''")
        Dim Condiciones As String = "Moneda like '%" & Texto & "%' or Descripcion like '%" & Texto & "%'"
        Dim Pagina As Integer = 1, Paginas As Integer = 0
        Me.Cursor = Cursors.WaitCursor
        oAccBDD.ProcesarCatalogo(pSRV, "SAT", "SATMoneda", "[Moneda], [Descripcion], [Decimales], [PorcentajeVariacion]", Condiciones, "[Moneda]", dgvMonedas, Pagina, 0, Paginas)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens the exchange-rate editor modally for the selected currency in the given operation,
    ''' then reloads the grid.
    ''' </summary>
    Private Sub AbrirRegistro(ByVal Operacion As Integer)
        If dgvMonedas.Rows.Count = 0 OrElse gRenglon < 0 Then Exit Sub
        Dim oTDM As New frmSATTipoDeMoneda With {.Visible = False}
        With oTDM.UcSATTipoDeMoneda1
            .SRV = pSRV
            .BDD = pBDD
            .DGyCP = pDGyCP
            .MON = dgvMonedas.Item(0, gRenglon).Value.ToString.Trim
            .DES = dgvMonedas.Item(1, gRenglon).Value.ToString.Trim
            .ProcesoDeOperacion = Operacion
            .InicializarControl()
        End With
        oTDM.StartPosition = FormStartPosition.CenterScreen
        oTDM.ShowDialog(Me)
        oTDM.Dispose()
        BuscarInformacion()
    End Sub
End Class
