Imports System.Data.OleDb

''' <summary>
''' Routines shared by the screens. One reads a supplier's name and tax details through the shared
''' supplier object. The other opens the purchase screen on an existing purchase. Both take the
''' database name and server as strings and pass them on to the component they call.
''' </summary>
Module mdlProcesosGenerales

    ''' <summary>
    ''' Returns the trimmed name and fills RFC, RegFis and PersonaFoM through ByRef arguments. Only
    ''' the first row is read. When no row is found, it shows a warning, returns an empty string and
    ''' leaves the three ByRef arguments unchanged.
    ''' </summary>
    Function BuscarNombreDelProveedor(ByVal BDD As String, _
                                      ByVal SRV As String, _
                                      ByVal Proveedor As Integer, _
                                      ByRef RFC As Object, _
                                      ByRef RegFis As Object, _
                                      ByRef PersonaFoM As Object) As String
        Dim Nombre As String = ""
        Dim TbProveedores As OleDbDataReader = Nothing

        TbProveedores = oMantProveedores.ConsultaDatosProveedores(BDD, SRV, Proveedor)
        If TbProveedores.HasRows Then
            TbProveedores.Read()
            Nombre = TbProveedores.Item("Nombre").ToString.Trim
            RFC = TbProveedores.Item("RFC").ToString.Trim
            RegFis = TbProveedores.Item("RegimenFiscal").ToString.Trim
            PersonaFoM = TbProveedores.Item("PersonaFisicaOMoral").ToString.Trim
        Else
            MsgBox("No se ha encontrado el registro del proveedor especificado.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "PROVEEDOR")
        End If
        TbProveedores.Close()
        Return Nombre
    End Function

    ''' <summary>
    ''' Each call creates a new purchase form and shows it maximized, without waiting for it to
    ''' close.
    ''' </summary>
    Sub ConsultarCompraOriginal(ByVal BDD As String, _
                                ByVal SRV As String, _
                                ByVal Almacen As Integer, _
                                ByVal AlmacenNombre As String, _
                                ByVal DGyCP As DataSet, _
                                ByVal IdCompraE As Integer, _
                                ByVal Usuario As String)
        Dim OCompras As New velraTec.frmCompra
        With OCompras
            .UcCompra1.BaseDeDatos = BDD
            .UcCompra1.Servidor = SRV
            .UcCompra1.AlmacenCompra = Almacen
            .UcCompra1.AlmacenNombre = AlmacenNombre.Trim
            .UcCompra1.DGyCP = DGyCP
            ' 7 matches ConsultandoRegistro in mdlDefinicionesGlobales.
            .UcCompra1.ProcesoDeOperacion = 7
            .UcCompra1.IdCompraE = IdCompraE
            .UcCompra1.NombreDeUsuario = Usuario
            ' Runs only after all control properties above have been assigned.
            .UcCompra1.InicializarControl()
            .WindowState = FormWindowState.Maximized
            .Show()
        End With

    End Sub

End Module
