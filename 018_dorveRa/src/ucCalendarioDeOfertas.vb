Imports System.Data.OleDb
Imports clsAVI7N
''' <summary>
''' User control that shows a branch's promotions as a grid. The host must set SRV, BDD and Almacen
''' before the run button is clicked, because CargarDatos passes them straight to the query and the
''' cell-click handler forwards them to the detail window. Each run rebuilds the whole grid: nine
''' fixed columns, then one column per date.
''' </summary>
Public Class ucCalendarioDeOfertas
    ' Mantenimiento de ofertas
    Dim oMantOfertas As New clsALVIVIO.clsMantOfertas

    ' Conexion con la base de datos
    Dim pSRV As String = Nothing
    ''' <summary>
    ''' Write-only. The value sits in pSRV until CargarDatos queries with it or a detail window
    ''' receives it.
    ''' </summary>
    Public WriteOnly Property SRV As String
        Set(ByVal value As String)
            pSRV = value
        End Set
    End Property

    Dim pBDD As String = Nothing
    ''' <summary>
    ''' Write-only. The value is kept in pBDD and used the same way as pSRV.
    ''' </summary>
    Public WriteOnly Property BDD As String
        Set(ByVal value As String)
            pBDD = value
        End Set
    End Property

    ''' <summary>
    ''' If the host never sets Almacen, it stays 0 and that 0 goes to both the query and the detail
    ''' window.
    ''' </summary>
    Dim pAlmacen As Integer = 0
    Public WriteOnly Property Almacen As Integer
        Set(ByVal value As Integer)
            pAlmacen = value
        End Set
    End Property


    ''' <summary>
    ''' Only the button column reacts. Header clicks have RowIndex -1 and are filtered out. Cells
    ''' are then read by position 0 to 8, so this handler depends on the column order that
    ''' CargarDatos builds.
    ''' </summary>
    Private Sub dgvResultados_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvResultados.CellClick
        ' Verificar que el clic fue en una columna y una fila válidas
        If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 AndAlso dgvResultados.Columns(e.ColumnIndex).Name = "dgvIdOfertaE" Then

            ' Verificar que sea la columna del boton
            Dim IdOferta As Integer = 0
            Dim AlmacenDescripcion As String = Nothing
            Dim Departamento As Integer = 0
            Dim DepartamentoDescripcion As String = Nothing
            Dim Familia As Integer = 0
            Dim FamiliaDescripcion As String = Nothing
            Dim Marca As Integer = 0
            Dim MarcaDescripcion As String = Nothing

            ' Datos para enviar
            IdOferta = dgvResultados(0, e.RowIndex).Value
            AlmacenDescripcion = dgvResultados(1, e.RowIndex).Value.ToString.Trim

            ' Rows built by CargarDatos always hold integer text in columns 3, 5 and 7, so these
            ' branches are taken. The 0 and Nothing defaults only survive for other cell contents.
            If IsNumeric(dgvResultados(3, e.RowIndex).Value) Then
                Departamento = dgvResultados(3, e.RowIndex).Value
                DepartamentoDescripcion = dgvResultados(4, e.RowIndex).Value.ToString.Trim
            End If
            If IsNumeric(dgvResultados(5, e.RowIndex).Value) Then
                Familia = dgvResultados(5, e.RowIndex).Value
                FamiliaDescripcion = dgvResultados(6, e.RowIndex).Value.ToString.Trim
            End If
            If IsNumeric(dgvResultados(7, e.RowIndex).Value) Then
                Marca = dgvResultados(7, e.RowIndex).Value
                MarcaDescripcion = dgvResultados(8, e.RowIndex).Value.ToString.Trim
            End If

            ' The detail window is configured entirely through properties on UcOfertaPorcentual1.
            ' InitializarFormulario is called once they are set. ShowDialog(Me) then blocks until
            ' the user closes the window.
            Dim frm As New aviOfertas.frmOfertaPorcentual
            frm.UcOfertaPorcentual1.ProcesoDeOperacion = 5
            frm.UcOfertaPorcentual1.IdOferta = IdOferta
            frm.UcOfertaPorcentual1.SRV = pSRV
            frm.UcOfertaPorcentual1.BDD = pBDD
            frm.UcOfertaPorcentual1.ProcesoDeOperacion = 5
            frm.UcOfertaPorcentual1.Usuario = ""
            frm.UcOfertaPorcentual1.Almacen = pAlmacen
            frm.UcOfertaPorcentual1.AlmacenNombre = AlmacenDescripcion
            frm.UcOfertaPorcentual1.Departamento = Departamento
            frm.UcOfertaPorcentual1.DepartamentoDescripcion = DepartamentoDescripcion
            frm.UcOfertaPorcentual1.Familia = Familia
            frm.UcOfertaPorcentual1.FamiliaDescripcion = FamiliaDescripcion
            frm.UcOfertaPorcentual1.Marca = Marca
            frm.UcOfertaPorcentual1.MarcaDescripcion = MarcaDescripcion
            frm.UcOfertaPorcentual1.InicializarFormulario()
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.WindowState = FormWindowState.Normal
            frm.ShowDialog(Me)
            frm.Dispose()
            ' Runs only after the modal window has closed.
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' The button is the only trigger for a load, and each click rebuilds the grid from scratch.
    ''' </summary>
    Private Sub btnEjecutar_Click(sender As Object, e As EventArgs) Handles btnEjecutar.Click
        CargarDatos()
    End Sub

    ''' <summary>
    ''' Opens the help video through clsVideoTutorial.
    ''' </summary>
    Private Sub pbVideoTutorial_Click(sender As Object, e As EventArgs) Handles pbVideoTutorial.Click
        Dim frm As New clsVideoTutorial.clsVideoTutorial With {
            .Video = "https://www.youtube.com/watch?v=Ksi5IUtQyxk"
        }
        frm.VideoTutorial()
    End Sub

#Region "Metodos especificos"
    ''' <summary>
    ''' Sets defaults only, today and the forward direction. No data is loaded until the button is
    ''' clicked.
    ''' </summary>
    Private Sub ucCalendarioDeOfertas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dtpFecha.Value = Date.Now
        cmbDireccion.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Consumes the reader to its end in one pass, so the later code can walk the offers twice.
    ''' Convert.ToInt32 throws on a DBNull in Departamento, Familia or Marca, and so does CDate on a
    ''' DBNull date.
    ''' </summary>
    Private Function ConvertirALista(ByVal reader As OleDbDataReader) As List(Of Oferta)
        Dim lista As New List(Of Oferta)

        While reader.Read()
            Dim ofertaItem As New Oferta() With {
                .IdOfertaE = Convert.ToInt32(reader("IdOfertaE")),
                .AlmacenNombre = reader("AlmacenNombre").ToString(),
                .Descripcion = reader("Descripcion").ToString(),
                .Departamento = Convert.ToInt32(reader("Departamento")),
                .DepartamentoDescripcion = reader("DepartamentoDescripcion").ToString(),
                .Familia = Convert.ToInt32(reader("Familia")),
                .FamiliaDescripcion = reader("FamiliaDescripcion").ToString(),
                .Marca = Convert.ToInt32(reader("Marca")),
                .MarcaDescripcion = reader("MarcaDescripcion").ToString(),
                .FechaIniciar = CDate(reader("FechaIniciar")),
                .FechaTerminar = CDate(reader("FechaTerminar"))
            }
            lista.Add(ofertaItem)
        End While

        Return lista
    End Function

    Private Sub CargarDatos()
        Dim oDataReader As OleDbDataReader = Nothing
        ' Round-tripping through the short date string drops the time of day. For example, 15:30
        ' becomes 00:00 of the same day, so comparisons against whole-day offer dates include the
        ' chosen day itself.
        Dim Fecha As Date = CDate(dtpFecha.Value.ToShortDateString)
        Dim Direccion As String = ""

        ' Index 0, forward, becomes "F"; any other index becomes "B". The letter is sent to the
        ' query.
        If cmbDireccion.SelectedIndex = 0 Then
            Direccion = "F"
        Else
            Direccion = "B"
        End If

        ' The grid is hidden while it is rebuilt so columns and rows are not drawn one by one.
        ' Clearing the columns first also discards the date columns from the previous run.
        dgvResultados.Visible = False
        dgvResultados.Columns.Clear()
        dgvResultados.Rows.Clear()

        ' Datos fijos de la oferta
        ' 0 dgvIdOfertaE 
        Dim dgvIdOfertaE As New DataGridViewButtonColumn()
        ' This name is what the cell-click handler matches. With UseColumnTextForButtonValue set
        ' to False, each button shows its own cell value, the offer id.
        dgvIdOfertaE.Name = "dgvIdOfertaE"
        dgvIdOfertaE.HeaderText = "IdOfertaE"
        dgvIdOfertaE.UseColumnTextForButtonValue = False
        dgvResultados.Columns.Add(dgvIdOfertaE)

        ' 1 dgvAlmacenNombre
        Dim dgvAlmacenNombre As New DataGridViewTextBoxColumn()
        dgvAlmacenNombre.Name = "dgvAlmacenNombre"
        dgvAlmacenNombre.HeaderText = "AlmacenNombre"
        ' Hidden columns carry the values that the cell-click handler reads by index for the
        ' detail window.
        dgvAlmacenNombre.Visible = False
        dgvResultados.Columns.Add(dgvAlmacenNombre)

        ' 2 dgvDescripcion
        Dim dgvDescripcion As New DataGridViewTextBoxColumn()
        dgvDescripcion.Name = "dgvDescripcion"
        dgvDescripcion.HeaderText = "Descripcion"
        dgvResultados.Columns.Add(dgvDescripcion)

        ' 3 dgvDepartamento
        Dim dgvDepartamento As New DataGridViewTextBoxColumn()
        dgvDepartamento.Name = "dgvDepartamento"
        dgvDepartamento.HeaderText = "Departamento"
        dgvDepartamento.Visible = False
        dgvResultados.Columns.Add(dgvDepartamento)

        ' 4 dgvDepartamentoDescripcion
        Dim dgvDepartamentoDescripcion As New DataGridViewTextBoxColumn()
        dgvDepartamentoDescripcion.Name = "dgvDepartamentoDescripcion"
        dgvDepartamentoDescripcion.HeaderText = "DepartamentoDescripcion"
        dgvDepartamentoDescripcion.Visible = False
        dgvResultados.Columns.Add(dgvDepartamentoDescripcion)

        ' 5 dgvFamilia
        Dim dgvFamilia As New DataGridViewTextBoxColumn()
        dgvFamilia.Name = "dgvFamilia"
        dgvFamilia.HeaderText = "Familia"
        dgvFamilia.Visible = False
        dgvResultados.Columns.Add(dgvFamilia)

        ' 6 dgvFamiliaDescripcion
        Dim dgvFamiliaDescripcion As New DataGridViewTextBoxColumn()
        dgvFamiliaDescripcion.Name = "dgvFamiliaDescripcion"
        dgvFamiliaDescripcion.HeaderText = "FamiliaDescripcion"
        dgvFamiliaDescripcion.Visible = False
        dgvResultados.Columns.Add(dgvFamiliaDescripcion)

        ' 7 dgvFamilia
        Dim dgvMarca As New DataGridViewTextBoxColumn()
        dgvMarca.Name = "dgvFamilia"
        dgvMarca.HeaderText = "Familia"
        dgvMarca.Visible = False
        dgvResultados.Columns.Add(dgvMarca)

        ' 8 dgvMarcaDescripcion
        Dim dgvMarcaDescripcion As New DataGridViewTextBoxColumn()
        dgvMarcaDescripcion.Name = "dgvMarcaDescripcion"
        dgvMarcaDescripcion.HeaderText = "MarcaDescripcion"
        dgvMarcaDescripcion.Visible = False
        dgvResultados.Columns.Add(dgvMarcaDescripcion)

        ' aqui creamos una lista genérica a la que le iremos agregando objetos de tipo Oferta
        Dim listaOfertas As List(Of Oferta) = Nothing

        ' If nothing comes back, only the fixed columns are shown and no rows are added.
        oDataReader = oMantOfertas.ConsultaOfertasPorFecha(pBDD, pSRV, pAlmacen, Fecha, Direccion)
        If oDataReader.HasRows Then

            listaOfertas = ConvertirALista(oDataReader)
            ' SortedSet drops repeated days and keeps them ascending, so the date columns run
            ' oldest to newest in both directions.
            Dim fechasUnicas As New SortedSet(Of Date)
            For Each fila In listaOfertas
                ' ahora recorremos el rango en su totalidad y en el objeto sortedSet vamos a ir acumulando cada fecha que este dentro de cada rango
                Dim span As TimeSpan = fila.FechaTerminar - fila.FechaIniciar
                ' The loop runs 0 To Days inclusive. For example, an offer from day 3 to day 7
                ' gives Days = 4, so i takes 0 to 4 and yields five days. If the end is before the
                ' start, Days is negative and no days are added.
                Dim totalDias As Integer = span.Days

                For i As Integer = 0 To totalDias
                    Dim nuevaFecha As Date = fila.FechaIniciar.AddDays(i)
                    ' Keeps only the days on the chosen side of Fecha. For example, with Fecha on
                    ' day 10 and an offer from day 8 to day 12, forward keeps days 10, 11 and 12,
                    ' while backward keeps days 8, 9 and 10.
                    If (cmbDireccion.SelectedIndex = 0 And nuevaFecha >= Fecha) OrElse (cmbDireccion.SelectedIndex = 1 And nuevaFecha <= Fecha) Then
                        fechasUnicas.Add(nuevaFecha)
                    End If
                Next
            Next

            ' ahora recorremos la lista, la idea es rescatar las fechas con las cuales armaremos
            ' columnas nuevas dinámicamente, una por cada fecha que está en la lista
            For Each fecha2 In fechasUnicas
                Dim dgvFecha As New DataGridViewTextBoxColumn()
                ' The names are unique because the set has already removed repeated days.
                dgvFecha.Name = "btn_" & fecha2.ToString("yyyyMMdd")
                dgvFecha.HeaderText = fecha2.ToString("yyyy-MM-dd")
                dgvResultados.Columns.Add(dgvFecha)
            Next

            ' ahora iteramos cada registro de la lista y vamos creando una fila para cada registro
            For Each ofertaItem In listaOfertas
                ' siempre iniciamos una lista vacía
                Dim nuevaFila As New List(Of Object)

                ' y definimos los valores fijos que no van a variar
                nuevaFila.Add(ofertaItem.IdOfertaE.ToString)
                ' Rows.Add places values by position, so these nine values must stay in the same
                ' order as columns 0 to 8.
                nuevaFila.Add(ofertaItem.AlmacenNombre.ToString)
                nuevaFila.Add(ofertaItem.Descripcion.ToString)
                nuevaFila.Add(ofertaItem.Departamento.ToString)
                nuevaFila.Add(ofertaItem.DepartamentoDescripcion.ToString)
                nuevaFila.Add(ofertaItem.Familia.ToString)
                nuevaFila.Add(ofertaItem.FamiliaDescripcion.ToString)
                nuevaFila.Add(ofertaItem.Marca.ToString)
                nuevaFila.Add(ofertaItem.MarcaDescripcion.ToString)

                ' Ahora dentro de cada record que estamos recorriendo recorremos las fechas
                ' donde vamos a validar si la fecha esta en el rango de fechas para agregarle un punto
                For Each fecha3 As Date In fechasUnicas
                    ' The bounds are inclusive. An offer gets a blank cell for any shown date that
                    ' falls outside its own range, including dates contributed only by other
                    ' offers.
                    If fecha3 >= ofertaItem.FechaIniciar AndAlso fecha3 <= ofertaItem.FechaTerminar Then
                        nuevaFila.Add(".")
                    Else
                        nuevaFila.Add("")
                    End If
                Next

                ' The array length is 9 plus the number of dates, which matches the column count
                ' exactly.
                dgvResultados.Rows.Add(nuevaFila.ToArray)
            Next

            ' A second pass shades the active days. Every cell was filled with a string, so Value
            ' is never Nothing here.
            For f As Integer = 0 To dgvResultados.Rows.Count - 1
                For c As Integer = 0 To dgvResultados.Columns.Count - 1
                    If dgvResultados(c, f).Value.ToString.Trim = "." Then
                        dgvResultados(c, f).Style.BackColor = Color.LightGreen
                    End If
                Next
            Next
        End If
        oDataReader.Close()
        ' The grid is shown again even when the query returned no rows.
        dgvResultados.Visible = True
    End Sub
#End Region

#Region "Clases Especificas"
    ''' <summary>
    ''' An in-memory copy of one reader row. Keeping the rows in a list lets the offers be read once
    ''' for their dates and again to build the rows.
    ''' </summary>
    Private Class Oferta
        Public Property IdOfertaE As Integer
        Public Property AlmacenNombre As String
        Public Property Descripcion As String
        Public Property Departamento As Integer
        Public Property DepartamentoDescripcion As Object
        Public Property Familia As Integer
        Public Property FamiliaDescripcion As Object
        Public Property Marca As Integer
        Public Property MarcaDescripcion As Object
        Public Property FechaIniciar As Date
        Public Property FechaTerminar As Date

    End Class
#End Region

End Class
