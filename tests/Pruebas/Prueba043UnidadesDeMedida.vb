Imports Xunit
Imports MySqlConnector

''' <summary>
''' The units-of-measure editor (043 ucUnidadesDeMedida over 042 clsMantUnidadesDeMedida) on the
''' MariaDB of BaseDeDatos/iniciar.sh: the control is hosted on a form, set up as a host does, typed
''' into and clicked; the table is read directly after each step.
''' </summary>
Public Class Prueba043UnidadesDeMedida
    Private Const EnEspera As Integer = 0, Agregando As Integer = 2, Modificando As Integer = 3, Borrando As Integer = 4
    Private ReadOnly Base As String = If(String.IsNullOrEmpty(Environ("AVI_BASEDEDATOS")), "AVI7PRUEBAS", Environ("AVI_BASEDEDATOS"))

    ''' <summary>The first row of a query on the store database, read straight from MariaDB, or Nothing.</summary>
    Private Function Consulta(sql As String, Optional numero As Integer = 0) As Object()
        Dim direccion As String = If(String.IsNullOrEmpty(Environ("AVI_MARIADB")), "127.0.0.1:3316", Environ("AVI_MARIADB"))
        Dim corte As Integer = direccion.LastIndexOf(":"c)
        Using cn As New MySqlConnection($"Server={direccion.Substring(0, corte)};Port={direccion.Substring(corte + 1)};User ID=avi;Database={Base};SslMode=None")
            cn.Open()
            Using cmd As New MySqlCommand(sql, cn)
                cmd.Parameters.AddWithValue("@n", numero)
                Using lector = cmd.ExecuteReader()
                    If Not lector.Read() Then Return Nothing
                    Dim valores(lector.FieldCount - 1) As Object
                    lector.GetValues(valores)
                    Return valores
                End Using
            End Using
        End Using
    End Function

    Private Function Renglon(numero As Integer) As Object()
        Return Consulta("SELECT Descripcion, Usuario, `Fecha de actualizacion` FROM UnidadesDeMedida WHERE UnidadDeMedida = @n", numero)
    End Function

    ''' <summary>
    ''' The control on a shown form, set up as a host sets it up; its Tag tells whether it raised
    ''' CerrarElControl.
    ''' </summary>
    Private Function Abrir(proceso As Integer, registro As Integer) As aviUnidadesDeMedida.ucUnidadesDeMedida
        Dim forma As New Form
        Dim uc As New aviUnidadesDeMedida.ucUnidadesDeMedida
        forma.Controls.Add(uc)
        forma.Show()
        uc.Servidor = "SERVIDOR\INSTANCIA,1433"
        uc.BaseDeDatos = Base
        uc.NombreDeUsuario = "CAJERO1"
        uc.Registro = registro
        uc.ProcesoDeOperacion = proceso
        Dim bandera As New Runtime.CompilerServices.StrongBox(Of Boolean)
        AddHandler uc.CerrarElControl, Sub() bandera.Value = True
        uc.InicializarControl()
        Application.DoEvents()
        uc.Tag = bandera
        Return uc
    End Function

    Private Function Caja(uc As Control, nombre As String) As Control
        Return uc.Controls.Find(nombre, True)(0)
    End Function

    Private Function Aceptar(uc As Control) As Boolean
        CType(Caja(uc, "btnAceptar"), Button).PerformClick()
        Application.DoEvents()
        Return CType(uc.Tag, Runtime.CompilerServices.StrongBox(Of Boolean)).Value
    End Function

    <Fact>
    Public Sub AgregaConsultaModificaYBorraUnaUnidad()
        Using contestador As New ContestadorDeMensajes
            Dim descripcion As String = "CAJA " & Now.Ticks
            Dim hoy As String = Format(Now, "dd/MM/yyyy")

            ' Agregar: el control graba, dice el número y se cierra.
            Dim uc = Abrir(Agregando, 0)
            Caja(uc, "tbDescripcion").Text = descripcion
            Assert.True(Aceptar(uc))
            Dim aviso As String = contestador.Mensajes.Last()
            Dim numero As Integer = CInt(System.Text.RegularExpressions.Regex.Match(aviso, "numero (\d+)").Groups(1).Value)
            Dim fila = Renglon(numero)
            Assert.Equal(descripcion, fila(0))
            Assert.Equal("CAJERO1", fila(1))
            Assert.Equal(Today, CDate(fila(2)).Date)

            ' Consultar por número.
            uc = Abrir(EnEspera, 0)
            Caja(uc, "tbNumero").Text = numero.ToString()
            Aceptar(uc)
            Assert.Equal(descripcion, Caja(uc, "tbDescripcion").Text)
            Assert.Equal("CAJERO1", Caja(uc, "tbUsuario").Text)
            Assert.Equal(hoy, Caja(uc, "tbFecha").Text)

            ' Modificar: el control trae el registro, se cambia la descripción y se graba.
            uc = Abrir(Modificando, numero)
            Assert.Equal(descripcion, Caja(uc, "tbDescripcion").Text)
            Caja(uc, "tbDescripcion").Text = descripcion & " GRANDE"
            Assert.True(Aceptar(uc))
            Assert.Contains("[" & numero & "] se actualizo correctamente", contestador.Mensajes.Last())
            Assert.Equal(descripcion & " GRANDE", Renglon(numero)(0))

            ' Borrar: se confirma la pregunta y el renglón desaparece.
            uc = Abrir(Borrando, numero)
            contestador.Respuesta = DialogResult.Yes
            Assert.True(Aceptar(uc))
            Assert.Contains("El registro ha sido borrado", contestador.Mensajes.Last())
            Assert.Null(Renglon(numero))
        End Using
    End Sub

    <Fact>
    Public Sub SinDescripcionONumeroInexistenteLoDiceElControl()
        Using contestador As New ContestadorDeMensajes

            Dim antes = Consulta("SELECT COUNT(*) FROM UnidadesDeMedida")(0)
            Dim uc = Abrir(Agregando, 0)
            Caja(uc, "tbDescripcion").Text = ""
            Assert.False(Aceptar(uc))
            Assert.Contains("Debe especificar una Unidad de Medida", contestador.Mensajes.Last())
            Assert.Equal(antes, Consulta("SELECT COUNT(*) FROM UnidadesDeMedida")(0))
            ' Sólo espacios tampoco es una descripción.
            uc = Abrir(Agregando, 0)
            Caja(uc, "tbDescripcion").Text = "   "
            Assert.False(Aceptar(uc))
            Assert.Equal(antes, Consulta("SELECT COUNT(*) FROM UnidadesDeMedida")(0))

            ' El número borrado y Enter en la caja: el control pide el código.
            uc = Abrir(EnEspera, 0)
            Dim numero = Caja(uc, "tbNumero")
            numero.Focus()
            Prueba056Caja.Teclear(numero, "")
            Assert.Contains("Debe digitar un c", contestador.Mensajes.Last())

            uc = Abrir(EnEspera, 0)
            Caja(uc, "tbNumero").Text = "987654"
            Aceptar(uc)
            Assert.Contains("El registro no existe.", contestador.Mensajes.Last())
            Assert.Equal("", Caja(uc, "tbDescripcion").Text)
        End Using
    End Sub
End Class
