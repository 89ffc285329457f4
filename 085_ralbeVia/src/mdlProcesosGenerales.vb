' Opens a purchase for viewing: it loads the connection, warehouse, data set, purchase id and user
' into the form's purchase control in consult mode, initializes it, then shows the form maximized.
Option Strict Off
Option Explicit On

Module mdlProcesosGenerales

    Public Sub ConsultarCompraOriginal(BDD As String, SRV As String, Almacen As Integer, AlmacenNombre As String, _
                                       DGyCP As DataSet, IdCompraE As Integer, Usuario As String)
        Dim forma As New velraTec.frmCompra
            
        With forma.UcCompra1
            .BaseDeDatos = BDD
            .Servidor = SRV
            .AlmacenCompra = Almacen
            .AlmacenNombre = AlmacenNombre.Trim
            .DGyCP = DGyCP
            .ProcesoDeOperacion = ConsultandoRegistro
            .IdCompraE = IdCompraE
            .NombreDeUsuario = Usuario
            .InicializarControl()
        End With
        forma.WindowState = FormWindowState.Maximized
        ' Show is non-modal, so this sub returns while the form stays open.
        forma.Show()
        
    End Sub

End Module
