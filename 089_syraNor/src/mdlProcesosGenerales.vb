Module mdlProcesosGenerales
    ''' <summary>
    ''' Opens the supplier search on table AVI010PRV, keyed by Proveedor with Nombre as the
    ''' description. Llave and Descripcion change only when a record was picked, so a cancelled
    ''' search leaves them as they were. If reading the choice throws, both become empty strings.
    ''' </summary>
    Public Sub BuscarProveedor(ByVal BDD As String, ByVal SRV As String, ByRef Llave As Object, ByRef Descripcion As Object)
        Dim frmBuscarPrv As New frmBuscar
        With frmBuscarPrv
            With .UcBuscar1
                .BaseDeDatos = BDD
                .Servidor = SRV
                .TablaOVista = "AVI010PRV"
                .CampoLlave = "Proveedor"
                .CampoDescripcion = "Nombre"
            End With
            ' ShowDialog cannot be called on a form that is already visible.
            .Visible = False
            .StartPosition = FormStartPosition.CenterScreen
            .ShowDialog()
            Try
                If Len(.UcBuscar1.Registro) > 0 Then
                    Llave = .UcBuscar1.Registro
                    Descripcion = .UcBuscar1.Descripcion
                End If
            Catch ex As Exception
                Llave = ""
                Descripcion = ""
            End Try
        End With
        frmBuscarPrv.Dispose()
    End Sub

    ''' <summary>
    ''' Returns the supplier name and fills RFC, regime and person type from the first row. When
    ''' nothing is found, it warns the user, returns an empty string and leaves the ByRef values as
    ''' passed.
    ''' </summary>
    Public Function BuscarNombreDelProveedor(ByVal BDD As String, ByVal SRV As String, _
                                       ByVal Proveedor As Integer, ByRef RFC As Object, _
                                       ByRef RegFis As Object, ByRef PersonaFoM As Object) As String
        Dim RegresoValor As String = "", oRs As OleDb.OleDbDataReader = Nothing
        oRs = oMantProveedores.ConsultaDatosProveedores(BDD, SRV, Proveedor)
        If oRs.HasRows = True Then
            oRs.Read()
            RegresoValor = oRs("Nombre").ToString().Trim
            RFC = oRs("RFC").ToString().Trim
            RegFis = oRs("RegimenFiscal").ToString().Trim
            PersonaFoM = oRs("PersonaFisicaOMoral").ToString().Trim
        Else
            MsgBox("No se ha encontrado el registro del proveedor especificado.", vbExclamation, "PROVEEDOR")
        End If
        oRs.Close()

        Return RegresoValor
    End Function


End Module
