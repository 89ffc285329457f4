Imports Xunit

''' <summary>
''' The return-policy catalogue (002 ucPoliticas on frmPoliticasDeDevolucion) opened from the menu
''' Almacenes > Cajas > Políticas: a policy is added, given its lines, changed and deleted through
''' its own editors (ucPolitica, ucPoliticasD, ucPoliticaD) on the MariaDB of BaseDeDatos/iniciar.sh.
''' </summary>
Public Class Prueba002_aviPoliticas
    Private Shared Function Consulta(sql As String, ParamArray valores() As Object) As Object()
        Return Prueba096Clientes.Consulta(sql, valores)
    End Function

    Private Shared Function Caja(f As Control, nombre As String) As Control
        Return Prueba046Catalogos.Caja(f, nombre)
    End Function

    Friend Shared Sub Evento(control As Control, nombre As String, argumentos As EventArgs)
        control.GetType().GetMethod(nombre, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {argumentos.GetType()}, Nothing).Invoke(control, {argumentos})
    End Sub

    ''' <summary>Types into a box as the user does and leaves it (Sesion.Escribir, then Sesion.Salir).</summary>
    Friend Shared Sub Capturar(caja As Control, texto As String, Optional tecla As Char = Nothing)
        Sesion.Escribir(caja, texto, tecla)
        Sesion.Salir(caja)
    End Sub

    Private Shared Sub Pulsar(f As Control, boton As String)
        CType(Caja(f, boton), Button).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>Makes the grid's row whose first cell holds valor the current one (RowEnter keeps it).</summary>
    Private Shared Function Elegir(rejilla As DataGridView, valor As Object) As Integer
        Dim renglon = rejilla.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = CStr(valor)).Index
        rejilla.CurrentCell = rejilla(0, renglon)
        Application.DoEvents()
        Return renglon
    End Function

    ''' <summary>The detail editor (frmPoliticaD) opened by a button of the policy's lines: its text, bold and underline.</summary>
    Private Shared Sub Renglon(lineas As Form, boton As String, texto As String, negritas As Boolean, subrayado As Boolean)
        Prueba046Catalogos.CuandoAbra("frmPoliticaD",
            Sub(d)
                Try
                    If texto IsNot Nothing Then Capturar(Caja(d, "tbDescripcion"), texto)
                    CType(Caja(d, "chbBold"), CheckBox).Checked = negritas
                    CType(Caja(d, "chbUnderline"), CheckBox).Checked = subrayado
                    Pulsar(d, "btnAceptar")
                Finally
                    If d.Visible Then d.Close()
                End Try
            End Sub)
        Pulsar(lineas, boton)
    End Sub

    ''' <summary>
    ''' Nuevo saves the typed policy as current; its lines button opens the lines, where two are
    ''' added, the second changed (and only shown by Consultar) and the first deleted; Modificar changes the policy's text and
    ''' takes it out of use, showing what was saved; Borrar deletes it with its lines, unless a till
    ''' has it (then it says why and keeps it).
    ''' </summary>
    <Fact>
    Public Sub UnaPoliticaConSusRenglonesSeGrabaCambiaYBorra()
        Dim nombre As String = "SIN DEVOLUCIONES " & Now.Ticks
        Using contestador As New ContestadorDeMensajes With {.Respuesta = DialogResult.Yes}
            Dim f = Prueba046Catalogos.Abrir(Sesion.Iniciar(), "AlmCajPoliticas")
            Prueba046Catalogos.CuandoAbra("frmPolitica",
                Sub(p)
                    Capturar(Caja(p, "tbDescripcion"), nombre)
                    Pulsar(p, "btnAceptar")
                    If p.Visible Then p.Close()
                End Sub)
            Pulsar(f, "btnNuevo")
            Dim politica = Consulta("SELECT IdPoliticaE, Vigente + 0 FROM AVI026PDD WHERE Descripcion = @v0", nombre)
            Assert.NotNull(politica)
            Assert.Equal(1, CInt(politica(1)))
            Assert.Contains(contestador.Mensajes, Function(m) m.StartsWith("El registro se grabo con el numero " & CStr(politica(0))))

            ' The policy's lines, from the button cell of its row.
            Dim rejilla = CType(Caja(f, "dgvRegistros"), DataGridView)
            Dim fila = Elegir(rejilla, politica(0))
            Dim vistos As String = Nothing
            Prueba046Catalogos.CuandoAbra("frmPoliticasD",
                Sub(l)
                    Try
                        Renglon(l, "btnNuevo", "SOLO CON TICKET", True, False)
                        Renglon(l, "btnNuevo", "EN 30 DIAS", False, False)
                        Dim lineas = CType(Caja(l, "dgvPoliticas"), DataGridView)
                        Elegir(lineas, 2)
                        Renglon(l, "btnModificar", "DENTRO DE 30 DIAS NATURALES", False, True)
                        ' Consultar only shows the line: its Aceptar closes and keeps it.
                        Elegir(lineas, 2)
                        Renglon(l, "btnConsultar", Nothing, False, True)
                        Elegir(lineas, 1)
                        Renglon(l, "btnBorrar", Nothing, True, False)
                        vistos = String.Join("|", lineas.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value & " " & r.Cells(1).Value))
                    Finally
                        l.Close()
                    End Try
                End Sub)
            Evento(rejilla, "OnCellClick", New DataGridViewCellEventArgs(rejilla.Columns("dgvModificarPolitica").Index, fila))
            Assert.Equal("2 DENTRO DE 30 DIAS NATURALES", vistos)
            Assert.Equal("2|DENTRO DE 30 DIAS NATURALES|0|1",
                         String.Join("|", Consulta("SELECT GROUP_CONCAT(IdPoliticaD), GROUP_CONCAT(Descripcion), MAX(Bold + 0), MAX(Underline + 0) FROM AVI026DDD WHERE IdPoliticaE = @v0", politica(0))))

            ' Modificar shows the saved policy and takes the new text and Vigente off.
            Dim mostrado As String = Nothing
            Prueba046Catalogos.CuandoAbra("frmPolitica",
                Sub(p)
                    mostrado = Caja(p, "tbDescripcion").Text & "|" & CType(Caja(p, "chbVigente"), CheckBox).Checked
                    Capturar(Caja(p, "tbDescripcion"), nombre & " ANTERIOR")
                    CType(Caja(p, "chbVigente"), CheckBox).Checked = False
                    Pulsar(p, "btnAceptar")
                    If p.Visible Then p.Close()
                End Sub)
            Elegir(rejilla, politica(0))
            Pulsar(f, "btnModificar")
            Assert.Equal(nombre & "|True", mostrado)
            Assert.Equal(nombre & " ANTERIOR|0", String.Join("|", Consulta("SELECT Descripcion, Vigente + 0 FROM AVI026PDD WHERE IdPoliticaE = @v0", politica(0))))

            ' A till that prints it keeps it from being deleted; once free, Borrar deletes it with its line.
            Dim BorrarPolitica = Sub()
                                     Prueba046Catalogos.CuandoAbra("frmPolitica",
                                         Sub(p)
                                             Pulsar(p, "btnAceptar")
                                             If p.Visible Then p.Close()
                                         End Sub)
                                     Elegir(rejilla, politica(0))
                                     Pulsar(f, "btnBorrar")
                                 End Sub
            Consulta("DELETE FROM AVI022CAJ WHERE Almacen = 1 AND Caja = 998")
            Consulta("INSERT INTO AVI022CAJ (Almacen, Caja, Descripcion, IdPoliticaE) VALUES (1, 998, 'CAJA POLITICA', @v0)", politica(0))
            BorrarPolitica()
            Assert.Contains(contestador.Mensajes, Function(m) m.Contains("La politica esta asignada a una caja"))
            Assert.NotNull(Consulta("SELECT 1 FROM AVI026PDD WHERE IdPoliticaE = @v0", politica(0)))
            Consulta("DELETE FROM AVI022CAJ WHERE Almacen = 1 AND Caja = 998")
            BorrarPolitica()
            Assert.Contains(contestador.Mensajes, Function(m) m.StartsWith("El registro ha sido borrado"))
            Assert.Null(Consulta("SELECT 1 FROM AVI026PDD WHERE IdPoliticaE = @v0", politica(0)))
            Assert.Null(Consulta("SELECT 1 FROM AVI026DDD WHERE IdPoliticaE = @v0", politica(0)))
            Assert.False(rejilla.Rows.Cast(Of DataGridViewRow).Any(Function(r) CStr(r.Cells(0).Value) = CStr(politica(0))))
        End Using
    End Sub
End Class
