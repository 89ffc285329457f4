Imports clsAVI7N

''' <summary>
''' Collects a supplier's account for deposits or transfers and passes it to the data layer to add,
''' change or delete it. The caller sets the connection values, supplier, user and operation mode
''' through write-only properties and calls InicializarRegistro to fill the bank and currency lists
''' from the shared DataSet. For changes and deletes it also sets Banco, Cuenta, Clabe and Moneda
''' before showing the form. Load then clears or fills the controls and enables or locks them by
''' mode. The accept button validates, calls the matching data-layer method and hides the form, and
''' each call returns a reader whose "Resultado" column reports NOK on error.
''' </summary>
Public Class frmCuentasParaDoT
    '--------------------------------------------------------------------
    'Datos recibidos del menú principal
    '--------------------------------------------------------------------
    Private pServidor As String = Nothing
    ''' <summary>
    ''' Server name passed to every data-layer call along with BaseDeDatos; write-only, so the form
    ''' never hands it back.
    ''' </summary>
    Public WriteOnly Property Servidor() As String
        Set(ByVal Value As String)
            pServidor = Value
        End Set
    End Property

    Private pBaseDeDatos As String = Nothing
    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal Value As String)
            pBaseDeDatos = Value
        End Set
    End Property

    Private pProcesoDeOperacion As Integer = 0
    ''' <summary>
    ''' Operation mode, which must be set before the form loads because Load and the accept button
    ''' both branch on it; any value other than 2, 3 or 4 leaves the controls as designed and makes
    ''' the accept button do nothing.
    ''' </summary>
    Public WriteOnly Property ProcesoDeOperacion() As Integer
        Set(ByVal Value As Integer)
            pProcesoDeOperacion = Value
        End Set
    End Property

    ''' <summary>
    ''' Mode codes compared with pProcesoDeOperacion; this form acts only on 2, 3 and 4.
    ''' </summary>
    Private Const EnEspera As Integer = 0
    Private Const BuscandoRegistro As Integer = 1
    Private Const AgregandoRegistro As Integer = 2
    Private Const ModificandoRegistro As Integer = 3
    Private Const BorrandoRegistro As Integer = 4

    Private pProveedor As Integer = 0
    ''' <summary>
    ''' Supplier key sent with every save, update or delete.
    ''' </summary>
    Public WriteOnly Property Proveedor() As Integer
        Set(ByVal Value As Integer)
            pProveedor = Value
        End Set
    End Property

    Private pBanco As String = Nothing
    ''' <summary>
    ''' Bank key of an existing account, selected in cmbBancos by value, so it must match one of the
    ''' "Banco" values loaded into that list.
    ''' </summary>
    Public WriteOnly Property Banco() As String
        Set(ByVal Value As String)
            pBanco = Value
        End Set
    End Property

    Private pCuenta As String = Nothing
    ''' <summary>
    ''' Account number of an existing account, trimmed when shown, so in modify or delete mode it
    ''' must be set before Load.
    ''' </summary>
    Public WriteOnly Property Cuenta() As String
        Set(ByVal Value As String)
            pCuenta = Value
        End Set
    End Property

    Private pClabe As String = Nothing
    Public WriteOnly Property Clabe() As String
        Set(ByVal Value As String)
            pClabe = Value
        End Set
    End Property

    Private pMoneda As String = Nothing
    ''' <summary>
    ''' Currency key of an existing account, matched against the "Moneda" values loaded into
    ''' cmbTipoDeMoneda.
    ''' </summary>
    Public WriteOnly Property Moneda() As String
        Set(ByVal Value As String)
            pMoneda = Value
        End Set
    End Property

    Private pUsuario As String = Nothing
    ''' <summary>
    ''' User name stored with saves and updates together with the current time.
    ''' </summary>
    Public WriteOnly Property Usuario() As String
        Set(ByVal Value As String)
            pUsuario = Value
        End Set
    End Property

    ' ----------------------------------------------------------------------------
    ' Definicion de variables desde globales de la aplicacion.
    ' ----------------------------------------------------------------------------
    Private ArrTipoDeMoneda() As String
    Private ArrTdMC() As Decimal
    Private ArrTdMV() As Decimal
    Private ArrTdMDec() As Integer
    Private ArrTdMPV() As Object

    ' ----------------------------------------------------------------------------
    ' Acceso a la capa de datos y a los procedimientos generales de la aplicación.
    ' ----------------------------------------------------------------------------
    Private oMantProveedores As New clsMantProveedores
    ''' <summary>
    ''' Fills the combo boxes from DataSet tables in InicializarRegistro.
    ''' </summary>
    Private oProcGenerales As New clsProcGenerales.clsProcGenerales
    Private oConsTdM As New clsMantTpoDeMoneda

    ''' <summary>
    ''' The form is hidden and closed (Mono re-enables the owner windows of a modal dialog only when
    ''' it closes) only after validation passes or a delete is confirmed, so a failed check or a No
    ''' answer leaves the dialog open for correction.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        'Según el proceso de operación asignado realiza una acción.
        'Si el proceso de operación asignado es;
        If pProcesoDeOperacion = AgregandoRegistro Then
            'EL PROCESO DE OPERACIÓN ES INCLUIR EL REGISTRO EN LA BASE DE DATOS.
            If ValidarInformacion() Then
                ' Saving before hiding means any NOK message appears while the dialog is still on
                ' screen.
                GrabarRegistroDOT()
                Call Me.Hide()
                Call Me.Close()
            End If

        ElseIf pProcesoDeOperacion = ModificandoRegistro Then
            'EL PROCESO DE OPERACIÓN ES MODIFICAR EL REGISTRO EN LA BASE DE DATOS.
            If ValidarInformacion() Then
                RegrabarRegistroDOT()
                Call Me.Hide()
                Call Me.Close()
            End If

        ElseIf pProcesoDeOperacion = BorrandoRegistro Then
            'EL PROCESO DE OPERACIÓM ES BORRAR EL REGISTRO EN LA BASE DE DATOS.

            'Validar si el usuario quiere borrar el registro en cuestión.
            Dim DialogResult As MsgBoxResult

            ' The style flags are summed and cast because MsgBox takes one combined MsgBoxStyle;
            ' DefaultButton2 makes No the default, so pressing Enter cancels the delete.
            DialogResult = MsgBox("Va a eliminar la cuenta para Depósito o Transferencia seleccionada. Desea continuar?", CType(MsgBoxStyle.DefaultButton2 + _
                                            MsgBoxStyle.YesNo + _
                                            MsgBoxStyle.Critical, MsgBoxStyle), "BORRAR CUENTA PARA DoT")

            If DialogResult = MsgBoxResult.Yes Then
                BorrarRegistroDOT()
                Call Me.Hide()
                Call Me.Close()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Shared by both text boxes: the yellow background and full selection let the user overwrite
    ''' the value at once, and because sender is late-bound, the empty Catch swallows any failure to
    ''' reach these members.
    ''' </summary>
    Private Sub CamposAlfanumericos_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
            tbClabe.GotFocus, _
            tbNoCuenta.GotFocus
        'When the control gets the focus
        Try

            sender.backcolor = Color.Yellow
            sender.selectall()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Load runs only on the first Show, so the mode and, for modify or delete, the account values
    ''' must already be set; showing the form again after Hide does not rerun it.
    ''' </summary>
    Private Sub frmCuentasParaDoT_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If pProcesoDeOperacion = AgregandoRegistro Then
            'SE PREPARAR EL FORMULARIO PARA AGREGAR UN NUEVO REGISTRO.
            Call LimpiarCampos()
            Call HabilitarCampos(True)

        ElseIf pProcesoDeOperacion = ModificandoRegistro Then
            'SE PREPARAR EL FORMULARIO PARA CONSULTAR-MODIFICAR-BORRAR 
            'UN REGISTRO EXISTENTE.
            Call MoverValoresAPantalla()
            Call HabilitarCampos(True)

        ElseIf pProcesoDeOperacion = BorrandoRegistro Then
            'SE PREPARAR EL FORMULARIO PARA BORRAR UN REGISTRO EXISTENTE.
            Call MoverValoresAPantalla()
            ' Delete mode shows the record read-only, so only the accept button stays usable.
            Call HabilitarCampos(False)

        End If

    End Sub

    ''' <summary>
    ''' Restores the default background that the GotFocus handler replaced with yellow.
    ''' </summary>
    Private Sub tbNoCuenta_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
            tbClabe.LostFocus, _
            tbNoCuenta.LostFocus

        'When the control loses the focus
        Try
            sender.backcolor = SystemColors.Control
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Returns True unless a check fails, and stops at the first missing bank, account number or
    ''' currency with its own message; the interbank code is optional. Example: with a bank chosen
    ''' and the account text "   ", Trim leaves length 0, so the account message shows and the
    ''' result is False.
    ''' </summary>
    Private Function ValidarInformacion() As Boolean

        ValidarInformacion = True

        If cmbBancos.SelectedIndex = -1 Then
            MsgBox("Debe seleccionar una institucion bancaria.")
            Return False
        End If

        If ValidarInformacion AndAlso tbNoCuenta.Text.Trim.Length = 0 Then
            MsgBox("Debe especificar un número de cuenta bancaria.")
            Return False
        End If

        If ValidarInformacion AndAlso cmbTipoDeMoneda.SelectedIndex = -1 Then
            MsgBox("Debe seleccionar un tipo de moneda para la cuenta.")
            Return False
        End If

    End Function

    ''' <summary>
    ''' Identifies the row by supplier, bank and account number only; the interbank code and
    ''' currency are not sent.
    ''' </summary>
    Private Sub BorrarRegistroDOT()

        Dim Res As Boolean
        Dim Registro As Data.OleDb.OleDbDataReader = Nothing

        Dim Banco As String = Nothing
        Dim Cuenta As String = Nothing

        If cmbBancos.SelectedIndex >= 0 Then
            ' An empty selection or blank text leaves the value Nothing, so the data layer
            ' receives Nothing rather than an empty string.
            Banco = cmbBancos.SelectedValue
        End If

        If tbNoCuenta.Text.Trim.Length > 0 Then
            Cuenta = tbNoCuenta.Text.Trim
        End If

        Registro = oMantProveedores.BorrarCuentaParaDoT(pBaseDeDatos, _
                                                                pServidor, _
                                                                pProveedor, _
                                                                Banco, _
                                                                Cuenta)

        ' The result is checked only when a row comes back; an empty reader shows no message, and
        ' the caller hides the form as on success.
        Res = Registro.HasRows
        If Res = True Then
            Res = Registro.Read()

            ' Only the exact text "NOK" counts as failure; any other value is treated as success.
            If Registro("Resultado") = "NOK" Then
                MsgBox("Ocurrio un error al eliminar la cuenta para DoT. Notifique a su administrador de sistmas.", MsgBoxStyle.Critical, "ERROR AL GRABAR CUENTA PARA DOT")
                Call Me.Hide()
            End If
        End If
        Registro.Close()

    End Sub

    ''' <summary>
    ''' Inserts a new account, stamped with pUsuario and the local time from Now.
    ''' </summary>
    Private Sub GrabarRegistroDOT()

        Dim Res As Boolean
        Dim Registro As Data.OleDb.OleDbDataReader = Nothing

        Dim Banco As String = Nothing
        Dim Cuenta As String = Nothing
        ' Stays Nothing when the text box is blank, so a missing interbank code reaches the data
        ' layer as Nothing.
        Dim Clabe As Object = Nothing
        Dim Moneda As String = Nothing

        If cmbBancos.SelectedIndex >= 0 Then
            Banco = cmbBancos.SelectedValue
        End If

        If tbNoCuenta.Text.Trim.Length > 0 Then
            Cuenta = tbNoCuenta.Text.Trim
        End If

        If tbClabe.Text.Trim.Length > 0 Then
            Clabe = tbClabe.Text.Trim
        End If

        If cmbTipoDeMoneda.SelectedIndex >= 0 Then
            Moneda = cmbTipoDeMoneda.SelectedValue
        End If

        Registro = oMantProveedores.GrabarCuentaParaDoT(pBaseDeDatos, _
                                                            pServidor, _
                                                            pProveedor, _
                                                            Banco, _
                                                            Cuenta, _
                                                            Clabe, _
                                                            Moneda, _
                                                            pUsuario, _
                                                            Now)

        Res = Registro.HasRows
        If Res = True Then
            Res = Registro.Read()

            If Registro("Resultado") = "NOK" Then
                MsgBox("Ocurrio un error al registrar la cuenta para DoT. Notifique a su administrador de sistmas.", MsgBoxStyle.Critical, "ERROR AL GRABAR CUENTA PARA DOT")
            End If
        End If
        Registro.Close()

    End Sub

    ''' <summary>
    ''' Fills the bank list from table "BancosSAT" and the currency list from "TdeMSAT" of pDGyCP,
    ''' showing "Descripcion" and using "Banco" or "Moneda" as each item's value. pDGyCP must be set
    ''' before this call. A missing or empty table leaves its list unfilled, so nothing can be
    ''' selected and validation then fails.
    ''' </summary>
    Public Sub InicializarRegistro()

        If pDGyCP.Tables.Contains("BancosSAT") Then
            If pDGyCP.Tables("BancosSAT").Rows.Count > 0 Then
                oProcGenerales.LlenarComboDS(Me.cmbBancos, pDGyCP.Tables("BancosSAT"), "Descripcion", "Banco")
            End If
        End If

        If pDGyCP.Tables.Contains("TdeMSAT") Then
            If pDGyCP.Tables("TdeMSAT").Rows.Count > 0 Then
                oProcGenerales.LlenarComboDS(Me.cmbTipoDeMoneda, pDGyCP.Tables("TdeMSAT"), "Descripcion", "Moneda")
            End If
        End If

        ' Clearing after filling leaves nothing preselected, so the user must pick a bank and
        ' currency explicitly.
        Call LimpiarCampos()

    End Sub

    Private Sub LimpiarCampos()

        cmbBancos.SelectedIndex = -1
        tbNoCuenta.Text = ""
        tbClabe.Text = ""
        cmbTipoDeMoneda.SelectedIndex = -1

    End Sub

    ''' <summary>
    ''' Copies the caller's values into the controls; selecting by SelectedValue only works once
    ''' InicializarRegistro has filled the lists, so that call must come before the form loads.
    ''' </summary>
    Private Sub MoverValoresAPantalla()

        If Not IsDBNull(pBanco) Then
            cmbBancos.SelectedValue = pBanco
        Else
            cmbBancos.SelectedIndex = -1
        End If

        tbNoCuenta.Text = pCuenta.Trim
        tbClabe.Text = pClabe

        If Not IsDBNull(pMoneda) Then
            cmbTipoDeMoneda.SelectedValue = pMoneda
        Else
            cmbTipoDeMoneda.SelectedIndex = -1
        End If

    End Sub

    ''' <summary>
    ''' Enables or locks the four input controls together and leaves the accept button untouched.
    ''' </summary>
    Private Sub HabilitarCampos(ByVal Habilitar As Boolean)

        cmbBancos.Enabled = Habilitar
        tbNoCuenta.Enabled = Habilitar
        tbClabe.Enabled = Habilitar
        cmbTipoDeMoneda.Enabled = Habilitar

    End Sub

    ''' <summary>
    ''' Sends the edited values through RegrabarCuentaParaDoT, using the same blank-to-Nothing rules
    ''' and user and time stamp as GrabarRegistroDOT.
    ''' </summary>
    Private Sub RegrabarRegistroDOT()

        Dim Res As Boolean
        Dim Registro As Data.OleDb.OleDbDataReader = Nothing

        Dim Banco As String = Nothing
        Dim Cuenta As String = Nothing
        Dim Clabe As Object = Nothing
        Dim Moneda As String = Nothing

        If cmbBancos.SelectedIndex >= 0 Then
            Banco = cmbBancos.SelectedValue
        End If

        If tbNoCuenta.Text.Trim.Length > 0 Then
            Cuenta = tbNoCuenta.Text.Trim
        End If

        If tbClabe.Text.Trim.Length > 0 Then
            Clabe = tbClabe.Text.Trim
        End If

        If cmbTipoDeMoneda.SelectedIndex >= 0 Then
            Moneda = cmbTipoDeMoneda.SelectedValue
        End If

        Registro = oMantProveedores.RegrabarCuentaParaDoT(pBaseDeDatos, _
                                                            pServidor, _
                                                            pProveedor, _
                                                            Banco, _
                                                            Cuenta, _
                                                            Clabe, _
                                                            Moneda, _
                                                            pUsuario, _
                                                            Now)

        Res = Registro.HasRows
        If Res = True Then
            Res = Registro.Read()

            ' On NOK the form hides here and again in the caller; hiding a form that is already
            ' hidden changes nothing.
            If Registro("Resultado") = "NOK" Then
                MsgBox("Ocurrio un error al registrar la cuenta para DoT. Notifique a su administrador de sistmas.", MsgBoxStyle.Critical, "ERROR AL GRABAR CUENTA PARA DOT")
                Call Me.Hide()
            End If
        End If
        Registro.Close()


    End Sub

End Class
