''' <summary>
''' Shared helpers for supplier lookup and tax-grid setup. BuscarProveedor opens a modal search form
''' over the supplier table and returns the chosen key and name through its ByRef arguments.
''' BuscarNombreDelProveedor reads a supplier's name and fiscal data through the shared
''' oMantProveedores instance. LlenarGridsDeImpuestos loads a DataSet's retention and transferred
''' taxes into two grids whose columns follow the ir_ and it_ indexes.
''' </summary>
Module mdlProcesosGenerales

  Public Sub BuscarProveedor(ByVal BDD As String, ByVal SRV As String, ByRef Llave As Object, ByRef Descripcion As Object)
    Dim frm As New frmBuscarProveedor
    With frm
      ' The search control reads the supplier table, with Proveedor as the key and Nombre as the
      ' description.
      .UcBuscar1.BaseDeDatos = BDD
      .UcBuscar1.Servidor = SRV
      .UcBuscar1.TablaOVista = "AVI010PRV"
      .UcBuscar1.CampoLlave = "Proveedor"
      .UcBuscar1.CampoDescripcion = "Nombre"
      .Visible = False
      .StartPosition = FormStartPosition.CenterScreen
      ' ShowDialog blocks until the search form closes, so the result is read only afterwards.
      .ShowDialog()
      '
      Try
        ' An empty Registro leaves Llave and Descripcion as the caller passed them; only an
        ' exception while reading resets both to empty strings.
        If Len(.UcBuscar1.Registro) > 0 Then
          Llave = .UcBuscar1.Registro   '<<< Regresa la llave del registro seleccionado
          Descripcion = .UcBuscar1.Descripcion   '<<< Regresa la descripción del registro seleccionado
        End If
      Catch ex As Exception
        Llave = ""
        Descripcion = ""
      End Try
      '
    End With
    ' The form is disposed only after its results have been copied out.
    frm.Dispose()
  End Sub

  ''' <summary>
  ''' Returns the trimmed name, or an empty string and a warning box when no row is found; in that
  ''' case RFC, RegFis and PersonaFoM keep their incoming values.
  ''' </summary>
  Public Function BuscarNombreDelProveedor(ByVal BDD As String, ByVal SRV As String, ByVal Proveedor As Integer, ByRef RFC As Object, ByRef RegFis As Object, ByRef PersonaFoM As Object) As String
    Dim Cadena As String = ""
    Dim Dr As OleDb.OleDbDataReader = Nothing
    Dr = oMantProveedores.ConsultaDatosProveedores(BDD, SRV, Proveedor)
    '
    If Dr.HasRows Then
      ' Only the first row is read.
      Dr.Read()
      ' A DBNull column becomes an empty string through ToString.
      Cadena = Dr!Nombre.ToString.Trim
      RFC = Dr!RFC.ToString.Trim
      RegFis = Dr!RegimenFiscal.ToString.Trim
      PersonaFoM = Dr!PersonaFisicaOMoral.ToString.Trim
    Else
      MsgBox("No se ha encontrado el registro del proveedor especificado.", vbExclamation, "PROVEEDOR")
    End If
    ' The reader is closed on both branches before returning.
    Dr.Close()
    '
    Return Cadena
  End Function

  ''' <summary>
  ''' Rebuilds both tax grids from the ImpRetSAT and ImpTraSAT tables; a missing or empty table
  ''' leaves its grid empty, but the grid is still shown at the end.
  ''' </summary>
  Public Sub LlenarGridsDeImpuestos(ByVal pDGyCP As DataSet, ByRef dgvImpuestosR As DataGridView, ByRef dgvImpuestosT As DataGridView)
    'Vaciar los datos de ambos grids de impuestos antes de iniciar.
    dgvImpuestosR.DataSource = Nothing
    ' DataSource is cleared first because Rows.Clear cannot be used on a data-bound grid.
    dgvImpuestosR.Rows.Clear()
    dgvImpuestosT.DataSource = Nothing
    dgvImpuestosT.Rows.Clear()
    dgvImpuestosR.Visible = False
    dgvImpuestosT.Visible = False

    'Validar que existan impuestos de retención.
    If pDGyCP.Tables.Contains("ImpRetSAT") AndAlso pDGyCP.Tables("ImpRetSAT").Rows.Count > 0 Then
      'Agregar renglones de impuestos a retener que existan.
      For Each dr As DataRow In pDGyCP.Tables("ImpRetSAT").Rows
        ' it_Columnas is 12, so vRow has 13 empty slots, 0 to 12; the retention grid reuses it
        ' because both layouts match.
        Dim vRow(it_Columnas) As String
        dgvImpuestosR.Rows.Add(vRow)
        '
        dgvImpuestosR.Item(ir_ImpuestoSeleccionado, dgvImpuestosR.Rows.Count - 1).Value = False
        dgvImpuestosR.Item(ir_ClaveImpuesto, dgvImpuestosR.Rows.Count - 1).Value = dr!Impuesto.ToString.Trim
        dgvImpuestosR.Item(ir_Porcentaje, dgvImpuestosR.Rows.Count - 1).Value = dr!Porcentaje.ToString.Trim
        dgvImpuestosR.Item(ir_Descripcion, dgvImpuestosR.Rows.Count - 1).Value = dr!Descripcion.ToString.Trim
        dgvImpuestosR.Item(ir_RangoOFijo, dgvImpuestosR.Rows.Count - 1).Value = dr!RangoOFijo.ToString.Trim
        dgvImpuestosR.Item(ir_ValorMinimo, dgvImpuestosR.Rows.Count - 1).Value = dr!ValorMinimo.ToString.Trim
        dgvImpuestosR.Item(ir_ValorMaximo, dgvImpuestosR.Rows.Count - 1).Value = dr!ValorMaximo.ToString.Trim
        dgvImpuestosR.Item(ir_Factor, dgvImpuestosR.Rows.Count - 1).Value = dr!Factor.ToString.Trim
        dgvImpuestosR.Item(ir_LocalOFederal, dgvImpuestosR.Rows.Count - 1).Value = dr!LocalOFederal.ToString.Trim
        dgvImpuestosR.Item(ir_ObjetoImp, dgvImpuestosR.Rows.Count - 1).Value = dr!ObjetoImp.ToString.Trim
        dgvImpuestosR.Item(ir_RegimenAplica, dgvImpuestosR.Rows.Count - 1).Value = dr!RegimenQueAplica.ToString.Trim
        dgvImpuestosR.Item(ir_ValorCalculado, dgvImpuestosR.Rows.Count - 1).Value = 0
      Next
    End If

    'Validar que existan impuestos de traslado.
    If pDGyCP.Tables.Contains("ImpTraSAT") AndAlso pDGyCP.Tables("ImpTraSAT").Rows.Count > 0 Then
      'Agregar renglones de impuestos trasladados que existan.
      For Each dr As DataRow In pDGyCP.Tables("ImpTraSAT").Rows
        ' These are the same steps as above, applied to the transferred taxes with the it_
        ' indexes.
        Dim vRow(it_Columnas) As String
        dgvImpuestosT.Rows.Add(vRow)
        '
        dgvImpuestosT.Item(it_ImpuestoSeleccionado, dgvImpuestosT.Rows.Count - 1).Value = False
        dgvImpuestosT.Item(it_ClaveImpuesto, dgvImpuestosT.Rows.Count - 1).Value = dr!Impuesto.ToString.Trim
        dgvImpuestosT.Item(it_Porcentaje, dgvImpuestosT.Rows.Count - 1).Value = dr!Porcentaje.ToString.Trim
        dgvImpuestosT.Item(it_Descripcion, dgvImpuestosT.Rows.Count - 1).Value = dr!Descripcion.ToString.Trim
        dgvImpuestosT.Item(it_RangoOFijo, dgvImpuestosT.Rows.Count - 1).Value = dr!RangoOFijo.ToString.Trim
        dgvImpuestosT.Item(it_ValorMinimo, dgvImpuestosT.Rows.Count - 1).Value = dr!ValorMinimo.ToString.Trim
        dgvImpuestosT.Item(it_ValorMaximo, dgvImpuestosT.Rows.Count - 1).Value = dr!ValorMaximo.ToString.Trim
        dgvImpuestosT.Item(it_Factor, dgvImpuestosT.Rows.Count - 1).Value = dr!Factor.ToString.Trim
        dgvImpuestosT.Item(it_LocalOFederal, dgvImpuestosT.Rows.Count - 1).Value = dr!LocalOFederal.ToString.Trim
        dgvImpuestosT.Item(it_ObjetoImp, dgvImpuestosT.Rows.Count - 1).Value = dr!ObjetoImp.ToString.Trim
        dgvImpuestosT.Item(it_RegimenAplica, dgvImpuestosT.Rows.Count - 1).Value = dr!RegimenQueAplica.ToString.Trim
        dgvImpuestosT.Item(it_ValorCalculado, dgvImpuestosT.Rows.Count - 1).Value = 0
      Next
    End If

    ' Both grids are shown again whether or not any rows were added.
    dgvImpuestosR.Visible = True
    dgvImpuestosT.Visible = True
  End Sub

End Module
