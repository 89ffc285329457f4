' Lets the user pick shelves (anaqueles) of one warehouse by drilling down through three grids:
' naves, then the zones of a chosen nave, then the shelves of a chosen zone. Each grid is filled
' from a query on oMantNZA, using the server, database and warehouse the caller set through the
' write-only properties before the form loads. The RowEnter handlers record the current row, and
' the CellClick handlers read that stored row to load the next level; on load, a single nave and a
' single zone are followed automatically. Checkbox edits are committed as soon as they change, and
' on confirm the checked shelf rows are copied into a two-dimensional array exposed through
' Anaqueles.
Imports System.Windows.Forms
Imports teldeLin

Public Class frmSeleccionarAnaqueles
    ''' <summary>
    ''' Server and database names are passed to every oMantNZA query in the order database, then
    ''' server.
    ''' </summary>
    Private pSRV As String = Nothing
    Private pBDD As String = Nothing
    Private pDGyCP As DataSet = Nothing
    Private pAlmacen As Integer = Nothing
    Private pAlmacenNombre As String = Nothing
    ''' <summary>
    ''' Untyped, so it can hold either Nothing or the two-dimensional array built in
    ''' btnAceptar_Click.
    ''' </summary>
    Private pAnaqueles = Nothing
    ''' <summary>
    ''' Two-dimensional Object array: first index is the field, second index is the selected shelf
    ''' row.
    ''' </summary>
    Private ArrAnaqueles(,)
    ''' <summary>
    ''' Column positions in the nave grid; nav_Columnas is the upper bound used to size the blank
    ''' row array.
    ''' </summary>
    Private Const nav_Almacen As Integer = 0
    Private Const nav_AlmacenNombre As Integer = 1
    Private Const nav_IdInventarioE As Integer = 2
    Private Const nav_Nave As Integer = 3
    Private Const nav_NaveDescripcion As Integer = 4
    Private Const nav_Seleccionar As Integer = 5
    Private Const nav_Columnas As Integer = 6
    ''' <summary>
    ''' Column positions in the zone grid; zna_Columnas sizes its blank row array.
    ''' </summary>
    Private Const zna_Almacen As Integer = 0
    Private Const zna_AlmacenNombre As Integer = 1
    Private Const zna_IdInventarioE As Integer = 2
    Private Const zna_Nave As Integer = 3
    Private Const zna_NaveDescripcion As Integer = 4
    Private Const zna_Zona As Integer = 5
    Private Const zna_ZonaDescripcion As Integer = 6
    Private Const zna_Seleccionar As Integer = 7
    Private Const zna_Columnas As Integer = 8
    ''' <summary>
    ''' Column positions in the shelf grid; btnAceptar_Click also derives the result array layout
    ''' from them.
    ''' </summary>
    Private Const ana_Almacen As Integer = 0
    Private Const ana_AlmacenNombre As Integer = 1
    Private Const ana_IdInventarioE As Integer = 2
    Private Const ana_Nave As Integer = 3
    Private Const ana_NaveDescripcion As Integer = 4
    Private Const ana_Zona As Integer = 5
    Private Const ana_ZonaDescripcion As Integer = 6
    Private Const ana_Anaquel As Integer = 7
    Private Const ana_AnaquelDescripcion As Integer = 8
    Private Const ana_Seleccionar As Integer = 9
    Private Const ana_Columnas As Integer = 10
    ''' <summary>
    ''' Row and column of the current cell in each grid, kept up to date by the RowEnter handlers;
    ''' the row values are what the click handlers and Load read.
    ''' </summary>
    Private pColumnaN As Integer = 0
    Private pRenglonN As Integer = 0
    Private pColumnaZ As Integer = 0
    Private pRenglonZ As Integer = 0
    Private pColumnaAN As Integer = 0
    Private pRenglonAN As Integer = 0
    Private oMantNZA As New clsAVI7N.clsMantAnaqueles

    ''' <summary>
    ''' Set before showing the form, since Load runs the nave query with these values as they stand
    ''' then.
    ''' </summary>
    Public WriteOnly Property Servidor() As String
        Set(ByVal value As String)
            pSRV = value
        End Set
    End Property
    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal value As String)
            pBDD = value
        End Set
    End Property
    Public WriteOnly Property DGyCP() As DataSet
        Set(ByVal value As DataSet)
            pDGyCP = value
        End Set
    End Property
    Public WriteOnly Property Almacen() As Integer
        Set(ByVal value As Integer)
            pAlmacen = value
        End Set
    End Property
    ''' <summary>
    ''' Trimmed while the nave and shelf grids are filled, so it must not be Nothing whenever those
    ''' queries return rows.
    ''' </summary>
    Public WriteOnly Property AlmacenNombre() As String
        Set(ByVal value As String)
            pAlmacenNombre = value
        End Set
    End Property
    ''' <summary>
    ''' Nothing from Load until confirm; afterwards the field index runs 0 warehouse, 1 warehouse
    ''' name, 2 nave, 3 nave description, 4 zone, 5 zone description, 6 shelf, 7 shelf description.
    ''' </summary>
    Public ReadOnly Property Anaqueles()
        Get
            Return pAnaqueles
        End Get
    End Property

    ''' <summary>
    ''' A click on any cell of a nave row, including its checkbox, reloads the zone grid. The row
    ''' comes from pRenglonN, not e.RowIndex, which only filters out header clicks. The shelf grid
    ''' is not cleared here, so it keeps the previous zone's shelves until a zone is clicked.
    ''' </summary>
    Private Sub dgvInventariosN_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvInventariosN.CellClick
        Dim nIdNave As Integer = 0
        Dim sDescripcion As String = Nothing

        If e.RowIndex >= 0 Then
            If IsNumeric(dgvInventariosN.Item(nav_Nave, pRenglonN).Value) = True Then
                nIdNave = dgvInventariosN.Item(nav_Nave, pRenglonN).Value
                sDescripcion = dgvInventariosN.Item(nav_NaveDescripcion, pRenglonN).Value

            End If
            ' With a non-numeric nave cell, ConsultarZonas is still called with 0 and Nothing; it
            ' clears the zone grid before querying.
            ConsultarZonas(nIdNave, sDescripcion)


        End If

    End Sub

    ''' <summary>
    ''' Both nave and zone ids are read from the same zone row, because each zone row carries its
    ''' nave.
    ''' </summary>
    Private Sub dgvInventariosZ_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvInventariosZ.CellClick
        Dim nIdNave As Integer = 0
        Dim sDescripcionNave As String = Nothing
        Dim nIdZona As Integer = 0
        Dim sDescripcionZona As String = Nothing
        If e.RowIndex >= 0 Then
            If IsNumeric(dgvInventariosZ.Item(zna_Nave, pRenglonZ).Value) = True Then
                nIdNave = dgvInventariosZ.Item(zna_Nave, pRenglonZ).Value
                sDescripcionNave = dgvInventariosZ.Item(zna_NaveDescripcion, pRenglonZ).Value

            End If
            If IsNumeric(dgvInventariosZ.Item(zna_Zona, pRenglonZ).Value) = True Then
                nIdZona = dgvInventariosZ.Item(zna_Zona, pRenglonZ).Value
                sDescripcionZona = dgvInventariosZ.Item(zna_ZonaDescripcion, pRenglonZ).Value

            End If
            ConsultarAnaqueles(nIdNave, sDescripcionNave, nIdZona, sDescripcionZona)

        End If

    End Sub

    ''' <summary>
    ''' Commits a checkbox toggle at once so the cell's Value changes right away; btnAceptar_Click
    ''' reads Value, and without this the last box toggled could still be in edit mode and be read
    ''' with its old value.
    ''' </summary>
    Private Sub dgvInventariosN_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvInventariosN.CurrentCellDirtyStateChanged
        If dgvInventariosN.IsCurrentCellDirty Then
            dgvInventariosN.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
    End Sub

    Private Sub dgvInventariosZ_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvInventariosZ.CurrentCellDirtyStateChanged
        If dgvInventariosZ.IsCurrentCellDirty Then
            dgvInventariosZ.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
    End Sub

    ''' <summary>
    ''' The shelf grid is the one whose Seleccionar values btnAceptar_Click reads.
    ''' </summary>
    Private Sub dgvInventariosA_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvInventariosA.CurrentCellDirtyStateChanged
        If dgvInventariosA.IsCurrentCellDirty Then
            dgvInventariosA.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
    End Sub

    ''' <summary>
    ''' pAnaqueles is cleared so Anaqueles reads Nothing until btnAceptar_Click runs.
    ''' </summary>
    Private Sub frmSeleccionarAnaqueles_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dgvInventariosA.DataSource = Nothing
        dgvInventariosA.Rows.Clear()
        dgvInventariosZ.DataSource = Nothing
        dgvInventariosZ.Rows.Clear()
        dgvInventariosN.DataSource = Nothing
        dgvInventariosN.Rows.Clear()
        pAnaqueles = Nothing
        ConsultarNaves()
        ' With exactly one nave its zones are loaded, and with exactly one zone its shelves too;
        ' with more rows the user must click to drill down.
        If dgvInventariosN.Rows.Count = 1 Then
            Dim nIdNave As Integer = 0
            Dim sDescripcionNave As String = Nothing
            Dim nIdZona As Integer = 0
            Dim sDescripcionZona As String = Nothing
            If IsNumeric(dgvInventariosN.Item(nav_Nave, pRenglonN).Value) = True Then
                nIdNave = dgvInventariosN.Item(nav_Nave, pRenglonN).Value
                sDescripcionNave = dgvInventariosN.Item(nav_NaveDescripcion, pRenglonN).Value
                ConsultarZonas(nIdNave, sDescripcionNave)
                If dgvInventariosZ.Rows.Count = 1 Then
                    If IsNumeric(dgvInventariosZ.Item(zna_Zona, pRenglonZ).Value) = True Then
                        nIdZona = dgvInventariosZ.Item(zna_Zona, pRenglonZ).Value
                        sDescripcionZona = dgvInventariosZ.Item(zna_ZonaDescripcion, pRenglonZ).Value
                        ConsultarAnaqueles(nIdNave, sDescripcionNave, nIdZona, sDescripcionZona)
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Stores the entered row for the click handlers; the column is recorded as well.
    ''' </summary>
    Private Sub dgvInventariosN_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvInventariosN.RowEnter
        pRenglonN = e.RowIndex
        pColumnaN = e.ColumnIndex
    End Sub

    Private Sub dgvInventariosZ_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvInventariosZ.RowEnter
        pRenglonZ = e.RowIndex
        pColumnaZ = e.ColumnIndex
    End Sub

    Private Sub dgvInventariosA_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvInventariosA.RowEnter
        pRenglonAN = e.RowIndex
        pColumnaAN = e.ColumnIndex
    End Sub

    ''' <summary>
    ''' Clears the nave grid, queries the naves of pAlmacen, buffers the reader into a DataTable and
    ''' adds one grid row per record. With no rows, the reader is closed and the grid stays empty.
    ''' </summary>
    Private Sub ConsultarNaves()
        Dim vConjuntoRegistros As OleDb.OleDbDataReader = Nothing
        Dim DaNaves As OleDb.OleDbDataAdapter
        Dim DtsNaves As DataSet
        Dim Fila As DataRow
        dgvInventariosN.DataSource = Nothing
        dgvInventariosN.Rows.Clear()

        vConjuntoRegistros = oMantNZA.ConsultaNavesPorAlmacen(pBDD, pSRV, pAlmacen)

        If vConjuntoRegistros.HasRows Then
            DtsNaves = New DataSet()
            DtsNaves.Tables.Add("Naves")
            DtsNaves.Tables("Naves").Load(vConjuntoRegistros)
            If DtsNaves.Tables("Naves").Rows.Count > 0 Then
                For Each Fila In DtsNaves.Tables("Naves").Rows
                    ' Dim Renglon(nav_Columnas) makes a blank array of nav_Columnas + 1 = 7
                    ' entries. The row is added blank, and then each cell of the last row,
                    ' Rows.Count - 1, is set by index.
                    Dim Renglon(nav_Columnas)
                    dgvInventariosN.Rows.Add(Renglon)
                    dgvInventariosN.Item(nav_Almacen, dgvInventariosN.Rows.Count - 1).Value = pAlmacen
                    dgvInventariosN.Item(nav_AlmacenNombre, dgvInventariosN.Rows.Count - 1).Value = pAlmacenNombre.Trim
                    ' IdInventarioE is always 0 here, and Seleccionar starts False, so every row
                    ' begins unchecked.
                    dgvInventariosN.Item(nav_IdInventarioE, dgvInventariosN.Rows.Count - 1).Value = 0
                    dgvInventariosN.Item(nav_Nave, dgvInventariosN.Rows.Count - 1).Value = Fila.Item("IdNave")
                    dgvInventariosN.Item(nav_NaveDescripcion, dgvInventariosN.Rows.Count - 1).Value = Fila.Item("Descripcion").ToString.Trim
                    dgvInventariosN.Item(nav_Seleccionar, dgvInventariosN.Rows.Count - 1).Value = False
                Next
            End If
        Else
            vConjuntoRegistros.Close()
        End If
    End Sub

    ''' <summary>
    ''' Queries zones by warehouse and nave. The nave id comes from each record, but the nave
    ''' description comes from the argument and is trimmed, so it must not be Nothing when zones
    ''' come back.
    ''' </summary>
    Private Sub ConsultarZonas(ByVal Nave As Integer, ByVal NaveDescripcion As String)
        Dim vConjuntoRegistros As OleDb.OleDbDataReader = Nothing
        Dim DaZonas As OleDb.OleDbDataAdapter
        Dim DtsZonas As DataSet
        Dim Fila As DataRow

        dgvInventariosZ.DataSource = Nothing
        dgvInventariosZ.Rows.Clear()
        vConjuntoRegistros = oMantNZA.ConsultaZonasPorAlmacenYNave(pBDD, pSRV, pAlmacen, Nave)
        If vConjuntoRegistros.HasRows Then
            DtsZonas = New DataSet()
            DtsZonas.Tables.Add("Zonas")
            DtsZonas.Tables("Zonas").Load(vConjuntoRegistros)
            If DtsZonas.Tables("Zonas").Rows.Count > 0 Then
                For Each Fila In DtsZonas.Tables("Zonas").Rows
                    Dim Renglon(zna_Columnas)
                    dgvInventariosZ.Rows.Add(Renglon)
                    dgvInventariosZ.Item(zna_Almacen, dgvInventariosZ.Rows.Count - 1).Value = pAlmacen
                    dgvInventariosZ.Item(zna_AlmacenNombre, dgvInventariosZ.Rows.Count - 1).Value = pAlmacenNombre
                    dgvInventariosZ.Item(zna_IdInventarioE, dgvInventariosZ.Rows.Count - 1).Value = 0
                    dgvInventariosZ.Item(zna_Nave, dgvInventariosZ.Rows.Count - 1).Value = Fila.Item("IdNave")
                    dgvInventariosZ.Item(zna_NaveDescripcion, dgvInventariosZ.Rows.Count - 1).Value = NaveDescripcion.Trim
                    dgvInventariosZ.Item(zna_Zona, dgvInventariosZ.Rows.Count - 1).Value = Fila.Item("IdZona")
                    dgvInventariosZ.Item(zna_ZonaDescripcion, dgvInventariosZ.Rows.Count - 1).Value = Fila.Item("Descripcion").ToString.Trim
                    dgvInventariosZ.Item(zna_Seleccionar, dgvInventariosZ.Rows.Count - 1).Value = False
                Next
            End If
        Else
            vConjuntoRegistros.Close()
        End If
    End Sub

    ''' <summary>
    ''' Queries shelves by warehouse, nave and zone. Only IdAnaquel and AnaquelDescripcion are read
    ''' from each record; the nave and zone ids and descriptions are copied from the arguments.
    ''' </summary>
    Private Sub ConsultarAnaqueles(ByVal Nave As Integer, ByVal NaveDescripcion As String, ByVal Zona As Integer, ByVal ZonaDescripcion As String)
        Dim vConjuntoRegistros As OleDb.OleDbDataReader = Nothing
        Dim DaAnaqueles As OleDb.OleDbDataAdapter
        Dim DtsAnaqueles As DataSet
        Dim Fila As DataRow
        dgvInventariosA.DataSource = Nothing
        dgvInventariosA.Rows.Clear()

        vConjuntoRegistros = oMantNZA.ConsultaAnaquelesPorAlmacenNaveYZona(pBDD, pSRV, pAlmacen, Nave, Zona)
        If vConjuntoRegistros.HasRows Then
            DtsAnaqueles = New DataSet()
            DtsAnaqueles.Tables.Add("Anaqueles")
            DtsAnaqueles.Tables("Anaqueles").Load(vConjuntoRegistros)
            If DtsAnaqueles.Tables("Anaqueles").Rows.Count > 0 Then
                For Each Fila In DtsAnaqueles.Tables("Anaqueles").Rows
                    Dim Renglon(ana_Columnas)
                    dgvInventariosA.Rows.Add(Renglon)
                    dgvInventariosA.Item(ana_Almacen, dgvInventariosA.Rows.Count - 1).Value = pAlmacen
                    dgvInventariosA.Item(ana_AlmacenNombre, dgvInventariosA.Rows.Count - 1).Value = pAlmacenNombre.Trim
                    dgvInventariosA.Item(ana_IdInventarioE, dgvInventariosA.Rows.Count - 1).Value = 0
                    dgvInventariosA.Item(ana_Nave, dgvInventariosA.Rows.Count - 1).Value = Nave
                    dgvInventariosA.Item(ana_NaveDescripcion, dgvInventariosA.Rows.Count - 1).Value = NaveDescripcion
                    dgvInventariosA.Item(ana_Zona, dgvInventariosA.Rows.Count - 1).Value = Zona
                    dgvInventariosA.Item(ana_ZonaDescripcion, dgvInventariosA.Rows.Count - 1).Value = ZonaDescripcion
                    dgvInventariosA.Item(ana_Anaquel, dgvInventariosA.Rows.Count - 1).Value = Fila.Item("IdAnaquel")
                    dgvInventariosA.Item(ana_AnaquelDescripcion, dgvInventariosA.Rows.Count - 1).Value = Fila.Item("AnaquelDescripcion").ToString.Trim
                    dgvInventariosA.Item(ana_Seleccionar, dgvInventariosA.Rows.Count - 1).Value = False
                Next
            End If
        Else
            vConjuntoRegistros.Close()
        End If
    End Sub

    ''' <summary>
    ''' Only the rows of the shelf grid whose Seleccionar box is checked are copied. If none is
    ''' checked on a confirm, ArrAnaqueles stays Nothing and Anaqueles returns Nothing.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim Renglon As DataGridViewRow
        Dim nCol As Integer = 0

        tbSalir.Text = "A"
        ' Reset so that a second confirm starts a fresh selection instead of appending to the
        ' previous one.
        ArrAnaqueles = Nothing
        For Each Renglon In dgvInventariosA.Rows
            ' CBool(Nothing) is False, so a row whose checkbox value was never set counts as
            ' unchecked.
            If Not CBool(Renglon.Cells(ana_Seleccionar).Value) Then Continue For
            If IsNothing(ArrAnaqueles) = True Then
                ' For the first selected row the array becomes (7, 0): ana_Columnas - 3 = 7 gives
                ' eight fields, because IdInventarioE and Seleccionar are not copied.
                ReDim ArrAnaqueles(ana_Columnas - 3, 0)
            Else
                ' ReDim Preserve may only grow the last dimension, which is why selected rows run
                ' along the second index; for example, a third checked row raises UBound from 1 to
                ' 2, giving (7, 2).
                ReDim Preserve ArrAnaqueles(ana_Columnas - 3, UBound(ArrAnaqueles, 2) + 1)
            End If
            ArrAnaqueles(ana_Almacen, UBound(ArrAnaqueles, 2)) = Renglon.Cells(ana_Almacen).Value
            ArrAnaqueles(ana_AlmacenNombre, UBound(ArrAnaqueles, 2)) = Renglon.Cells(ana_AlmacenNombre).Value
            ' From Nave on, the grid index minus one gives the array index, closing the gap left
            ' by skipping IdInventarioE: ana_Nave 3 goes to 2 and ana_AnaquelDescripcion 8 goes to
            ' 7.
            ArrAnaqueles(ana_Nave - 1, UBound(ArrAnaqueles, 2)) = Renglon.Cells(ana_Nave).Value
            ArrAnaqueles(ana_NaveDescripcion - 1, UBound(ArrAnaqueles, 2)) = Renglon.Cells(ana_NaveDescripcion).Value
            ArrAnaqueles(ana_Zona - 1, UBound(ArrAnaqueles, 2)) = Renglon.Cells(ana_Zona).Value
            ArrAnaqueles(ana_ZonaDescripcion - 1, UBound(ArrAnaqueles, 2)) = Renglon.Cells(ana_ZonaDescripcion).Value
            ArrAnaqueles(ana_Anaquel - 1, UBound(ArrAnaqueles, 2)) = Renglon.Cells(ana_Anaquel).Value
            ArrAnaqueles(ana_AnaquelDescripcion - 1, UBound(ArrAnaqueles, 2)) = Renglon.Cells(ana_AnaquelDescripcion).Value

        Next
        ' Published only after the loop, so Anaqueles holds either Nothing or the complete
        ' selection.
        pAnaqueles = ArrAnaqueles
        ' Hide leaves the instance alive, so the caller can still read Anaqueles afterwards; closed after
        ' hiding, so Mono ends the dialog (a closed dialog is not disposed).
        Me.Hide()
        Me.Close()
    End Sub

End Class
