Imports clsAVI7N
Imports clsProcGenerales
Imports clsConfiguraEntorno

Imports System
Imports System.Data
Imports System.Array
Imports System.Math
Imports System.IO
Imports System.IO.Path
Imports System.Drawing.Color
Imports System.Drawing.Printing
Imports System.Threading

Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class mdiMenuPrincipal
    Inherits System.Windows.Forms.Form

#Region "Procedimientos para la Auditoría del Sistema"
#End Region

    Private Function Main2() As Int32
        Dim iParametros As Integer = 0
        Dim MAddendas As New clsMantAddendas
        Dim MSAT As New clsMantSAT
        Dim mConfiguracion As Object
        Dim drParametros As OleDbDataReader

        mConfiguracion = GetSetting("AVI7", "CNFG", "PPT")
        If mConfiguracion.ToString.Trim.Length = 0 Then
            iParametros = 0
            'Es la primera vez que corre el software
        Else
            PapelTapiz = mConfiguracion
        End If

        mConfiguracion = GetSetting("AVI7", "CNFG", "FL")
        If mConfiguracion.ToString.Trim.Length > 0 Then
            FL = mConfiguracion
        End If

        WSLocal = GetSetting("AVI7", "CNFG", "WSL", CStr(False))

        If iParametros > 0 Then
            Dim mCnfgEntrno As New clsConfEntorno
            mCnfgEntrno.SolicitarInformacion()
            If mCnfgEntrno._InformacionOK Then
                PapelTapiz = mCnfgEntrno._PapelTapiz
                If PapelTapiz.Trim.Length > 0 Then SaveSetting("AVI7", "CNFG", "PPT", PapelTapiz)
                iParametros = 0
            End If
        End If

        If gUsuario <> "Administrador" Then
            Dim cAutorizaciones As New clsMantAutorizaciones
            Dim iRegistros As Integer = 0

            drParametros = cAutorizaciones.ConsultaAutorizacionesPorGrupo(gBaseDeDatos, gServer, gGrupo)
            If drParametros.HasRows Then
                mnuMenuPrincipal.Enabled = False
                Dim DtsAutorizaciones As New DataSet
                Dim Autorizaciones As New DataTable("Autorizaciones")
                Autorizaciones.Load(drParametros)
                DtsAutorizaciones.Tables.Add(Autorizaciones)
                If DtsAutorizaciones.Tables.Item("Autorizaciones").Rows.Count > 0 Then
                    iRegistros = DtsAutorizaciones.Tables.Item("Autorizaciones").Rows.Count
                End If
                MuestraOcultaOpcionesAutorizadas(DtsAutorizaciones, iRegistros)
                mnuMenuPrincipal.Enabled = True
            Else
                FrmSplash.Close()
            End If
        End If
        If iParametros = 0 Then
            If Directory.Exists(Combine(Application.StartupPath, "imagenes")) Then
                Try
                    Kill(Combine(Application.StartupPath, "imagenes\*.*"))
                Catch other_exception As Exception
                End Try

                Directory.Delete(Combine(Application.StartupPath, "imagenes"))
            End If


            If dsDGyCP.Tables.Contains("Generales") AndAlso dsDGyCP.Tables.Item("Generales").Rows.Count > 0 Then
                With dsDGyCP.Tables("Generales").Rows(0)
                    gUtilizarMargenDeUtilidad = CBool(.Item("UtilizarMargenDeUtilidad"))
                    gPermitirSeleccionarAlmacen = CBool(.Item("PermitirSeleccionarAlmacen"))

                    'NO TOCAR...LAS VARIABLES DE SERVICIO WEB TODAVIA NO ESTAN PROGRAMADAS
                    '          SI SE CAMBIA INICIARAN EN 0 Y SE ROMPERA EL SISTEMA
                    gServicioPaginaWeb = CBool(.Item("ServicioPaginaWeb"))
                    gFechaDeInicioWeb = IIf(IsDBNull(.Item("FechaDeInicioWeb")) = True, Nothing, .Item("FechaDeInicioWeb"))
                    gPuertoTiendaWeb = .Item("PuertoTiendaWeb").ToString.Trim
                    gServicioWebSuspendido = CBool(.Item("ServicioWebSuspendido"))
                    gMotivoSuspencionWeb = .Item("MotivoSuspencionWeb").ToString.Trim
                    gFechaSuspencionWeb = IIf(IsDBNull(.Item("FechaSuspencionWeb")) = True, Nothing, .Item("FechaSuspencionWeb"))

                    gCarpetaImagenesWeb = .Item("CarpetaImagenesWeb").ToString.Trim
                    gCarpetaInstructivosPDFWeb = .Item("CarpetaInstructivosPDFWeb").ToString.Trim
                    gCarpetaInformacionTecnicaPDFWeb = .Item("CarpetaInformacionTecnicaPDFWeb").ToString.Trim
                    gCarpetaDeVideoWeb = .Item("CarpetaDeVideoWeb").ToString.Trim

                    gPuertoFTPWeb = .Item("PuertoFTPWeb").ToString.Trim
                    gUsuarioFTPWeb = .Item("UsuarioFTPWeb").ToString.Trim
                    gPasswordFTPWeb = .Item("PasswordFTPWeb").ToString.Trim

                    gFacturacionDePrueba = CBool(.Item("FacturacionDePrueba"))
                End With
            End If


            If dsDGyCP.Tables.Contains("Almacenes") AndAlso dsDGyCP.Tables.Item("Almacenes").Rows.Count > 0 Then
                Dim rwAlmacen() As DataRow = dsDGyCP.Tables.Item("Almacenes").Select("Almacen = " & gAlmacen)

                If rwAlmacen.Length > 0 Then
                    If rwAlmacen(0).Item("ClaveRegimenFiscal").ToString.Trim = "" Then
                        MsgBox("Actualice el catálogo de Almacenes, especificando el Regimen Fiscal para emitir facturas en la ultima version que corresponda", MsgBoxStyle.Critical, "REGIMEN FISCAL NO ACTUALIZADO")
                    End If

                    gAlmacenNombre = rwAlmacen(0).Item("Nombre").ToString.Trim
                    Prefijo = rwAlmacen(0).Item("Prefijo").ToString.Trim
                    ManejaSistemaDePuntos = CBool(rwAlmacen(0).Item("ManejarSistemaDePuntos"))
                    VigenciaDeCotizacionesEnDias = CInt(rwAlmacen(0).Item("VigenciaDeCotizacionesEnDias"))
                    RFCAlmacen = rwAlmacen(0).Item("RFC").ToString.Trim
                    CERAlmacen = rwAlmacen(0).Item("noCertificado").ToString.Trim

                    If IsNumeric(rwAlmacen(0).Item("ClienteGenerico")) = True Then
                        ClienteGenerico = rwAlmacen(0).Item("ClienteGenerico")
                    End If

                    VersionFactura = rwAlmacen(0).Item("VersionFactura").ToString.Trim

                    Me.Text = "AVI7.net      " & Trim(rwAlmacen(0).Item("Nombre")) & " Versión: " & VersionAVI7.Trim
                End If
            End If
        End If
        tbDisparaMSG.Text = "MCXC"
        Return iParametros
    End Function

    Private Function VerificaSiExisteActualizacion(ByRef Descripcion As String, ByRef RutaDeActualizacion As String, ByRef ArchivoDeActualizacion As String, ByRef LMajorPart As Integer, ByRef LMinorPart As Integer, ByRef LBuildPart As Integer, ByRef LPrivatePart As Integer) As Boolean
        Dim ActualizarSistema As Boolean = False
        Dim SMajorPart As Integer = 0
        Dim SMinorPart As Integer = 0
        Dim SBuildPart As Integer = 0
        Dim SPrivatePart As Integer = 0

        If IsNumeric(FileVersionInfo.GetVersionInfo(Reflection.Assembly.GetExecutingAssembly.Location).FileMajorPart) Then LMajorPart = FileVersionInfo.GetVersionInfo(Reflection.Assembly.GetExecutingAssembly.Location).FileMajorPart
        If IsNumeric(FileVersionInfo.GetVersionInfo(Reflection.Assembly.GetExecutingAssembly.Location).FileMinorPart) Then LMinorPart = FileVersionInfo.GetVersionInfo(Reflection.Assembly.GetExecutingAssembly.Location).FileMinorPart
        If IsNumeric(FileVersionInfo.GetVersionInfo(Reflection.Assembly.GetExecutingAssembly.Location).FileBuildPart) Then LBuildPart = FileVersionInfo.GetVersionInfo(Reflection.Assembly.GetExecutingAssembly.Location).FileBuildPart
        If IsNumeric(FileVersionInfo.GetVersionInfo(Reflection.Assembly.GetExecutingAssembly.Location).FilePrivatePart) Then LPrivatePart = FileVersionInfo.GetVersionInfo(Reflection.Assembly.GetExecutingAssembly.Location).FilePrivatePart

        Call ObtenerVersionDelSistema(SMajorPart, SMinorPart, SBuildPart, SPrivatePart, Descripcion, RutaDeActualizacion, ArchivoDeActualizacion)

        If SMajorPart > LMajorPart Then
            ActualizarSistema = True
        ElseIf SMinorPart > LMinorPart Then
            ActualizarSistema = True
        ElseIf SBuildPart > LBuildPart Then
            ActualizarSistema = True
        ElseIf SPrivatePart > LPrivatePart Then
            ActualizarSistema = True
        End If

        Return ActualizarSistema
    End Function

    Private Function ActualizarSistema(ByVal Descripcion As String, ByVal RutaDeActualizacion As String, ByVal ArchivoDeActualizacion As String) As Integer
        Dim iResultado As Integer = 0
        Dim sUrl As String = ""
        Dim sRutaDeInstalacion As String = ""
        Dim sRutaArchivoFuente As String = ""
        Dim sArchivoFuente As String = ""


        If MsgBox("Existe una nueva versión del sistema, con las siguientes modificaciones:" & vbCrLf & vbCrLf &
                  Descripcion.Trim & vbCrLf & vbCrLf &
                  "El sistema será actualizado.", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "ACTUALIZACION DEL SISTEMA") = MsgBoxResult.Yes Then
            If SeparaRutaYNombreDeArchivo(Combine(RutaDeActualizacion.Trim, ArchivoDeActualizacion.Trim), sRutaArchivoFuente, sRutaDeInstalacion, sArchivoFuente) Then
                'Ruta de descarga
                sUrl = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile) & "\Downloads\"

                If DescargarArchivo(sRutaArchivoFuente, sUrl, sArchivoFuente) Then
                    'Renombrar Archivo
                    If RenombrarArchivo(sUrl, sArchivoFuente) Then
                        Me.Cursor = Cursors.WaitCursor
                        Application.DoEvents()
                        Threading.Thread.Sleep(3000)
                        iResultado = EjecutarArchivo(Descripcion, Combine(sUrl, sArchivoFuente.Trim & ".exe"))
                        Me.Cursor = Cursors.Default
                        Application.DoEvents()
                        If iResultado < 3 Then
                            MsgBox("Ocurrio un error al realizar la actualizacion. Notifique a su administrador de sistemas.")
                        End If
                    Else
                        MsgBox("Ocurrio un error al realizar la actualizacion. Notifique a su administrador de sistemas.")
                    End If
                End If
            End If
        End If

        Return iResultado
    End Function

    Private Function DescargarArchivo(ByVal RutaOrigen As String, ByVal RutaDeDescarga As String, NombreSinExtension As String) As Boolean
        Dim frmDialogo As New frmDescargaActualizacion
        With frmDialogo
            .RutaOrigen = Combine(RutaOrigen.Trim, NombreSinExtension.Trim & ".zip")
            .RutaDestino = Combine(RutaDeDescarga.Trim, NombreSinExtension.Trim & ".zip")
            .NombreDeDescarga = NombreSinExtension.Trim & ".zip"

        End With
        frmDialogo.ShowDialog(Me)
        Return True
    End Function

    Private Sub ObtenerVersionDelSistema(ByRef SMajorPart As Integer, ByRef SMinorPart As Integer, ByRef SBuildPart As Integer, ByRef SPrivatePart As Integer, ByRef Descripcion As Object, ByRef RutaDeActualizacion As Object, ByRef ArchivoDeActualizacion As Object)
        Dim Enc_Dec As New clsEncDec
        Dim SyraLor As New clsSyraLor
        Dim CCG3S As String = SyraLor.GetCCG3S
        Dim G3S As Object = "G" & SyraLor.GetG3S & "S"
        Dim CadenaDeConexion As String = ""

        CadenaDeConexion = Enc_Dec.DCMP(CCG3S)
        Enc_Dec.DFZ(CadenaDeConexion, G3S)

        Try
            Dim Conexion As New OleDbConnection(CadenaDeConexion)
            Using Conexion
                Dim COMMAND As New OleDbCommand
                Dim DRPrincipal As OleDbDataReader

                COMMAND.Connection = Conexion
                COMMAND.CommandTimeout = 60
                COMMAND.CommandType = CommandType.StoredProcedure
                COMMAND.CommandText = "sp_ObtenerVersionesAVI7"
                Conexion.Open()
                DRPrincipal = COMMAND.ExecuteReader
                If DRPrincipal.HasRows Then
                    DRPrincipal.Read()
                    SMajorPart = CType(DRPrincipal.Item("MajorPart"), Integer)
                    SMinorPart = CType(DRPrincipal.Item("MinorPart"), Integer)
                    SBuildPart = CType(DRPrincipal.Item("BuildPart"), Integer)
                    SPrivatePart = CType(DRPrincipal.Item("PrivatePart"), Integer)
                    Descripcion = DRPrincipal.Item("Actualizaciones").ToString.Trim
                    RutaDeActualizacion = DRPrincipal.Item("LinkDeDescarga").ToString.Trim
                    ArchivoDeActualizacion = DRPrincipal.Item("ArchivoDeDescarga").ToString.Trim
                End If
            End Using
        Catch ex As Exception

        End Try
    End Sub

#Region "Procedimientos para el manejo de los catalogos"
    Private Sub AlmConAlmacenes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmConAlmacenes.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mNvaFrm As New frmAlmacenes
        With mNvaFrm
            .Text = "Catálogo de Almacenes"
            .UcAlmacenes1.SRV = gServer
            .UcAlmacenes1.BDD = gBaseDeDatos
            .UcAlmacenes1.DGyCP = dsDGyCP
            .UcAlmacenes1.MostrarBotones = CStr(1110)
            .UcAlmacenes1.Usuario = gUsuario.Trim
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub AlmConNaves_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmConNaves.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mNvaFrm As New frmNaves
        With mNvaFrm
            .UcNaves1.SRV = gServer
            .UcNaves1.BDD = gBaseDeDatos
            .UcNaves1.DGyCP = dsDGyCP
            .UcNaves1.Almacen = gAlmacen
            .UcNaves1.AlmacenNombre = gAlmacenNombre
            .UcNaves1.MostrarBotones = CStr(1111)
            .UcNaves1.NombreDeUsuario = gNombre
            .UcNaves1.InicializarControl()
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub AlmConZonas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmConZonas.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mNvaFrm As New frmZonas
        With mNvaFrm
            .UcZonas1.SRV = gServer
            .UcZonas1.BDD = gBaseDeDatos
            .UcZonas1.DGyCP = dsDGyCP
            .UcZonas1.Almacen = gAlmacen
            .UcZonas1.AlmacenNombre = gAlmacenNombre
            .UcZonas1.MostrarBotones = CStr(1111)
            .UcZonas1.NombreDeUsuario = gNombre
            .UcZonas1.InicializarControl()
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub AlmConAnaqueles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmConAnaqueles.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mNvaFrm As New frmAnaqueles
        With mNvaFrm
            .UcAnaqueles1.SRV = gServer
            .UcAnaqueles1.BDD = gBaseDeDatos
            .UcAnaqueles1.DGyCP = dsDGyCP
            .UcAnaqueles1.Almacen = gAlmacen
            .UcAnaqueles1.AlmacenNombre = gAlmacenNombre
            .UcAnaqueles1.MostrarBotones = CStr(1111)
            .UcAnaqueles1.NombreDeUsuario = gNombre
            .UcAnaqueles1.InicializarControl()
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub AlmConTiposDeDocumento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmConTiposDeDocumento.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mNvaFrm As New frmCatalogoGenerico
        With mNvaFrm
            .Text = "Catálogo de Tipos de Documento"
            .SRV = gServer
            .BDD = gBaseDeDatos
            .Tabla = "AVI003TDD"
            .UtilizarMargenDeUtilidad = gUtilizarMargenDeUtilidad
            .PermitirSeleccionarAlmacen = gPermitirSeleccionarAlmacen
            .MostrarBotones = "0000"
            .MostrarBotonCYM = CStr(False)
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub AlmCatMarcas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmCatMarcas.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mNvaFrm As New frmCatalogoGenerico
        With mNvaFrm
            .Text = "Catálogo de Marcas"
            .SRV = gServer
            .BDD = gBaseDeDatos
            .Tabla = "AVI013MAR"
            .MostrarBotones = CStr(1111)
            .MostrarBotonCYM = CStr(False)
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub AlmCatDepartamentos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmCatDepartamentos.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mNvaFrm As New frmCatalogoGenerico
        With mNvaFrm
            .Text = "Catálogo de Departamentos"
            .SRV = gServer
            .BDD = gBaseDeDatos
            .Tabla = "AVI007DEP"
            .MostrarBotones = CStr(1111)
            .MostrarBotonCYM = CStr(False)
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub AlmCatFamilias_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmCatFamilias.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mNvaFrm As New frmCatalogoGenerico1
        With mNvaFrm
            .Text = "Catálogo de Familias"
            .SRV = gServer
            .BDD = gBaseDeDatos
            .Nivel1 = "Departamento"
            .TablaN1 = "AVI007DEP"
            .Tabla = "AVI008FAM"
            .MostrarBotones = CStr(True)
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub AlmCatPresentaciones_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmCatPresentaciones.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mNvaFrm As New frmCatalogoGenerico
        With mNvaFrm
            .Text = "Catálogo de Presentaciones"
            .SRV = gServer
            .BDD = gBaseDeDatos
            .Tabla = "AVI009PRE"
            .MostrarBotones = CStr(1111)
            .MostrarBotonCYM = CStr(False)
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub AlmCatTiposDeMerma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmCatTiposDeMerma.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mNvaFrm As New frmCatalogoGenerico
        With mNvaFrm
            .Text = "Catálogo de Mermas"
            .SRV = gServer
            .BDD = gBaseDeDatos
            .Tabla = "AVI018TDM"
            .MostrarBotones = CStr(1111)
            .MostrarBotonCYM = CStr(False)
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
#End Region
#Region "Procedimientos para el manejo de CFDi"
    Private Sub AlmCajMembretes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmCajMembretes.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mNvaFrm As New frmCatalogoGenerico
        With mNvaFrm
            .Text = "Catálogo de Membretes"
            .SRV = gServer
            .BDD = gBaseDeDatos
            .Tabla = "AVI020MEM"
            .MostrarBotones = CStr(1111)
            .MostrarBotonCYM = CStr(False)
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub AlmCajLeyendas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmCajLeyendas.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mNvaFrm As New frmCatalogoGenerico
        With mNvaFrm
            .Text = "Catálogo de Leyendas"
            .SRV = gServer
            .BDD = gBaseDeDatos
            .Tabla = "AVI021LEY"
            .MostrarBotones = CStr(1111)
            .MostrarBotonCYM = CStr(False)
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub AlmCajCotizadores_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmCajCotizadores.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mNvaFrm As New frmCatalogoGenerico2
        With mNvaFrm
            .Text = "Catálogo de cotizadores"
            .SRV = gServer
            .BDD = gBaseDeDatos
            .Almacen = gAlmacen
            .AlmacenNombre = gAlmacenNombre
            .Tabla = "vw_AVI024COT"

            .MostrarBotones = CStr(True)
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub AlmCajPoliticas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmCajPoliticas.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mNvaFrm As New frmPoliticasDeDevolucion
        With mNvaFrm
            .UcPoliticas1.SRV = gServer
            .UcPoliticas1.BDD = gBaseDeDatos
            .UcPoliticas1.MostrarBotones = CStr(1111)
            .UcPoliticas1.NombreDeUsuario = gUsuario
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub AlmCajCajas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmCajCajas.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mNvaFrm As New frmCatalogoGenerico2
        With mNvaFrm
            .Text = "Catálogo de Cajas"
            .SRV = gServer
            .BDD = gBaseDeDatos
            .Almacen = gAlmacen
            .AlmacenNombre = gAlmacenNombre
            .Tabla = "vw_AVI022CAJ"

            .MostrarBotones = CStr(True)
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
#End Region
#Region "Procedimientos para el manejo de productos y servicios"
    Private Sub AlmSerCategorias_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmSerCategorias.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mNvaFrm As New frmCategoriasPYS
        With mNvaFrm
            .UcCategoriasPYS1.Servidor = gServer
            .UcCategoriasPYS1.BaseDeDatos = gBaseDeDatos
            .UcCategoriasPYS1.Usuario = gUsuario
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub AlmSerSubCategorias_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmSerSubCategorias.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mNvaFrm As New frmSubCategoriasPYS
        With mNvaFrm
            .UcSubCategorias1.SRV = gServer
            .UcSubCategorias1.BDD = gBaseDeDatos
            .UcSubCategorias1.Usuario = gUsuario
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub AlmSerProductosYServicios_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmSerProductosYServicios.Click
        Me.Cursor = Cursors.WaitCursor
        Dim mNvaFrm As New frmProductosYServicios
        With mNvaFrm
            .UcProductosYServicios1.SRV = gServer
            .UcProductosYServicios1.BDD = gBaseDeDatos
            .UcProductosYServicios1.Usuario = gUsuario
            .MdiParent = Me
            .WindowState = FormWindowState.Maximized
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
#End Region

End Class
