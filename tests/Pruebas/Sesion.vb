Imports System.Reflection
Imports Xunit

''' <summary>
''' Where the job tests begin: the program's own start-up behind the licence gate. Inicio (the gate)
''' leaves the configured server and store database; from there IniciarPrograma's steps run as the
''' program runs them (database check, general data, frmLogin typed into as the store's
''' administrator, Main2, the daily XML cache) and then the rest of the window's Load (the
''' exchange-rate combo). The window is the program's mdiMenuPrincipal, shown.
''' </summary>
Public Class Sesion
    Friend Shared ReadOnly Base As String = If(String.IsNullOrEmpty(Environ("AVI_BASEDEDATOS")), "AVI7PRUEBAS", Environ("AVI_BASEDEDATOS"))
    ''' <summary>The administrator BaseDeDatos/iniciar.sh creates: the profile named after the database.</summary>
    Friend Shared ReadOnly Usuario As String = Base.Replace("AVI7", "")
    ''' <summary>The password the first login sets.</summary>
    Friend Const Contraseña As String = "Pruebas1"

    Private Shared ReadOnly Programa As Assembly = GetType(ALVIVIO.mdiMenuPrincipal).Assembly

    Friend Shared Function Modulo(nombre As String) As Type
        Return Programa.GetType("ALVIVIO." & nombre)
    End Function

    Friend Shared Function Invocar(objeto As Object, metodo As String, ParamArray argumentos As Object()) As Object
        Dim tipo As Type = If(TypeOf objeto Is Type, CType(objeto, Type), objeto.GetType())
        Return tipo.GetMethod(metodo, BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Static).Invoke(If(TypeOf objeto Is Type, Nothing, objeto), argumentos)
    End Function

    ''' <summary>
    ''' The store's first warehouse, MATRIZ with its RFC and fiscal regime, recorded as test data when
    ''' the store has none; one a test recorded without them gets a regime and currency.
    ''' </summary>
    Friend Shared Sub RegistrarLaMatriz()
        Prueba046Catalogos.Consulta("INSERT INTO AVI002ALM (Almacen, Nombre, RFC, ClaveRegimenFiscal, MonedaNacional, MonedaNacionalNombre) " &
                                    "VALUES (1, 'MATRIZ', 'EKU9003173C9', 601, 'MXN', 'Peso Mexicano') " &
                                    "ON DUPLICATE KEY UPDATE ClaveRegimenFiscal = IFNULL(ClaveRegimenFiscal, 601), MonedaNacional = IFNULL(MonedaNacional, 'MXN'), " &
                                    "MonedaNacionalNombre = IFNULL(MonedaNacionalNombre, 'Peso Mexicano')")
    End Sub

    ''' <summary>
    ''' The main window after the start-up, logged in as perfil (the store's administrator when none)
    ''' on warehouse almacen (the store's first recorded as RegistrarLaMatriz records it).
    ''' </summary>
    Friend Shared Function Iniciar(Optional almacen As Integer = 1, Optional perfil As String = Nothing) As ALVIVIO.mdiMenuPrincipal
        Prueba046Catalogos.OlvidarLaPruebaAnterior()
        RegistrarLaMatriz()
        Dim Globales As Type = Modulo("mdlDefinicionesGlobales")
        ' What Inicio leaves behind the gate: the configured server (not dialled: the database
        ' stand-in's setting points at the local MariaDB) and the store database.
        Globales.GetField("gServer").SetValue(Nothing, "SERVIDOR\INSTANCIA,1433")
        Globales.GetField("gBaseDeDatos").SetValue(Nothing, Base)

        Dim mdi As New ALVIVIO.mdiMenuPrincipal
        GetType(Form).GetEvent("Load").RemoveEventHandler(mdi, [Delegate].CreateDelegate(GetType(EventHandler), mdi, "mdiMenuPrincipal_Load"))
        mdi.Show()
        Application.DoEvents()

        Assert.Equal(0, CInt(Invocar(Modulo("mdlInicio"), "VerificaAccesoABaseDeDatos")))
        Dim Generales = Globales.GetField("oMantGenerales").GetValue(Nothing)
        Dim ds As DataSet = CType(Invocar(Generales, "DSConsultaDatosGenerales", Base, "SERVIDOR\INSTANCIA,1433"), DataSet)
        Globales.GetField("dsDGyCP").SetValue(Nothing, ds)
        Dim login = Entrar(mdi, ds, almacen, If(perfil, Usuario), Contraseña)
        Assert.Equal(If(perfil, Usuario), Globales.GetField("gUsuario").GetValue(Nothing))

        ' IniciarPrograma after a good login; the summary of debts and credits that Main2 shows
        ' (frmMensaje) is closed as the user closes it.
        Globales.GetField("gAlmacen").SetValue(Nothing, login.Almacen)
        Globales.GetField("gAlmacenNombre").SetValue(Nothing, login.AlmacenNombre)
        Using Resumen As New System.Windows.Forms.Timer With {.Interval = 100}
            AddHandler Resumen.Tick, Sub()
                                         For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Name = "frmMensaje" AndAlso x.Visible).ToList()
                                             f.Close()
                                         Next
                                     End Sub
            Resumen.Start()
            Assert.Equal(0, CInt(Invocar(mdi, "Main2")))
        End Using
        ' The code structure picked in Herramientas > Código > Configurar generador: its level tables.
        Dim Estructura As Integer = CInt(GetSetting("AVI7", "CNFG", "EGDC", "0"))
        Globales.GetField("gEstructuraGDC").SetValue(Nothing, Estructura)
        If Estructura > 0 Then
            Dim Datos = New clsAVI7N.clsMantConfGDC().DatosEstructuraDeCodigo(Base, "SERVIDOR\INSTANCIA,1433", Estructura)
            If Datos.HasRows Then
                Datos.Read()
                For n As Integer = 1 To 6
                    Globales.GetField("gTablaN" & n).SetValue(Nothing, Datos("UsarTablaN" & n).ToString.Trim)
                Next
            End If
        End If
        Dim Archivos As Type = Modulo("mdlArchivosXML")
        ' Each test starts as the day's first start: the cache is written from the database (a
        ' start on a day already begun reads it back instead: Prueba046Ingreso).
        Dim Cache As Object() = {Globales.GetField("dsDGyCP").GetValue(Nothing)}
        Archivos.GetMethod("CrearTablasYArchivosXML").Invoke(Nothing, Cache)
        SaveSetting("AVI7", "CNFG", "FDO", Format(Now, "yyyy-MM-dd"))
        Globales.GetField("dsDGyCP").SetValue(Nothing, Cache(0))
        mdi.GetType().GetField("FechaDeOperacion", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(mdi, Now)
        mdi.Enabled = True

        ' The rest of the Load: the local product copy (its file created when missing, filled from
        ' the store when empty) and the exchange-rate combo.
        If Not IO.File.Exists(clsAVI7NL.clsSQLite.RutaBase) Then
            Call New clsAVI7NL.clsSQLite().CreaBaseDeDatosSqlLite()
            Call New clsAVI7NL.clsSQLite().CreaIndiceAVIL014PRO()
        End If
        Call New clsAVI7NL.clsMantProductos().VerificaContenidoProductos(Base, "SERVIDOR\INSTANCIA,1433")
        Dim Combo = mdi.GetType().GetProperty("cmbTiposDeCambio", BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(mdi)
        Invocar(Modulo("mdlInicio"), "LLenarComboMonedasYTDC", Base, "SERVIDOR\INSTANCIA,1433", Now, Combo)
        CType(Combo, ToolStripComboBox).SelectedIndex = 0
        Application.DoEvents()
        Return mdi
    End Function

    ''' <summary>
    ''' frmLogin as the start-up shows it, with the general data; the warehouse is picked, the user
    ''' and password typed (the first login asks for the password twice, confirmación the second time
    ''' when given, and keeps it) and OK pressed.
    ''' </summary>
    Friend Shared Function Entrar(mdi As Form, generales As DataSet, almacen As Integer, usuario As String, contraseña As String, Optional confirmación As String = Nothing) As ALVIVIO.frmLogin
        Dim login As New ALVIVIO.frmLogin With {.Servidor = "SERVIDOR\INSTANCIA,1433", .BaseDeDatos = Base, .DGyCP = generales}
        Prueba046Catalogos.CuandoAbra("frmLogin",
            Sub(f)
                Dim Lista = CType(Prueba046Catalogos.Caja(f, "cmbAlmacen"), ComboBox)
                Lista.Focus()
                Lista.SelectedValue = almacen
                Escribir(Prueba046Catalogos.Caja(f, "tbUsuario"), usuario, ChrW(13))
                Escribir(Prueba046Catalogos.Caja(f, "tbPassword"), contraseña, ChrW(13))
                Dim Verifica = Prueba046Catalogos.Caja(f, "tbVerificaContraseña")
                If f.Visible AndAlso Verifica.Visible Then
                    Escribir(Verifica, If(confirmación, contraseña))
                    CType(Prueba046Catalogos.Caja(f, "OK"), Button).PerformClick()
                End If
                Application.DoEvents()
                If f.Visible Then f.Close()
            End Sub)
        login.ShowDialog(mdi)
        Return login
    End Function

    ''' <summary>
    ''' Types a text into a box as the user does: the box takes the focus, each key goes through its
    ''' KeyPress (a handled key is not written), then the key tecla, if any (Enter, Tab).
    ''' </summary>
    Friend Shared Sub Escribir(caja As Control, texto As String, Optional tecla As Char = Nothing)
        Dim Pulsa = GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance)
        caja.Focus()
        Application.DoEvents()
        If TypeOf caja Is TextBoxBase Then CType(caja, TextBoxBase).SelectAll()
        For Each c As Char In texto
            Dim e As New KeyPressEventArgs(c)
            Pulsa.Invoke(caja, {e})
            If Not e.Handled Then
                If TypeOf caja Is TextBoxBase Then
                    CType(caja, TextBoxBase).SelectedText = c
                Else
                    caja.Text &= c
                End If
            End If
        Next
        If tecla <> Nothing Then Pulsa.Invoke(caja, {New KeyPressEventArgs(tecla)})
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Leaves a box as the user does with Tab: the focus moves to the next control, so the box's
    ''' Leave, Validating and Validated run.
    ''' </summary>
    Friend Shared Sub Salir(caja As Control)
        Dim Forma As Form = caja.FindForm()
        If Not Forma.SelectNextControl(caja, True, True, True, True) Then Forma.ActiveControl = Nothing
        Application.DoEvents()
    End Sub
End Class
