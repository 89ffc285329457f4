Imports System.Data.OleDb

''' <summary>
''' The supplier lookup by number that the waste capture (ucMerma) calls when a supplier number is
''' typed, written from its call as 068 and 057 have it.
''' </summary>
Module mdlProcesosGenerales

    ''' <summary>
    ''' Returns the supplier's trimmed name and fills RFC, RegFis and PersonaFoM; when there is no such
    ''' supplier it says so and returns an empty string.
    ''' </summary>
    Function BuscarNombreDelProveedor(ByVal BDD As String, ByVal SRV As String, ByVal Proveedor As Integer,
                                      ByRef RFC As Object, ByRef RegFis As Object, ByRef PersonaFoM As Object) As String
        Dim Nombre As String = ""
        Dim TbProveedores As OleDbDataReader = New clsAVI7N.clsMantProveedores().ConsultaDatosProveedores(BDD, SRV, Proveedor)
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
End Module
