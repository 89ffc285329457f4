Imports Xunit
Imports Pruebas.Prueba046Catalogos

''' <summary>
''' Almacenes > Cajas > Cajas and Cotizadores: the warehouse's grid opens 040's ucCajas or 092's
''' ucCotizadores (in frmCajas / frmCotizadores) to add, modify and delete a till or quoting
''' station on the MariaDB of BaseDeDatos/iniciar.sh.
''' </summary>
Public Class Prueba046CajasYCotizadores

    Private Sub Aceptar(f As Form)
        CType(Caja(f, "btnAceptar"), Button).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>Selects the grid's row whose second cell (the till or station number) is numero.</summary>
    Private Sub Seleccionar(rejilla As DataGridView, numero As Integer)
        Dim fila = rejilla.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(1).Value) = numero)
        rejilla.CurrentCell = fila.Cells(0)
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Nuevo: the number, a letterhead and legend for the ticket and the show-code flag are saved
    ''' under the warehouse with the description the control builds; Modificar brings them back and
    ''' saves the flag cleared (a station's quote folio and general-counter flag each stay in their
    ''' own column); Borrar, confirmed, deletes the record.
    ''' </summary>
    <Theory>
    <InlineData("AlmCajCajas", "frmCajas", "tbCaja", "chkMostrarCodigo", "AVI022CAJ", "Caja", "CAJA")>
    <InlineData("AlmCajCotizadores", "frmCotizadores", "tbCotizador", "chbMostrarCodigo", "AVI024COT", "Cotizador", "COTIZADOR")>
    Public Sub AgregaModificaYBorraDesdeElMenu(opcion As String, editor As String, tbNumero As String, chkCodigo As String, tabla As String, llave As String, titulo As String)
        Using contestador As New ContestadorDeMensajes
            Consulta("INSERT INTO AVI020MEM (Descripcion) VALUES ('TICKET')")
            Consulta("INSERT INTO AVI021LEY (Descripcion) VALUES ('GRACIAS')")
            Dim membrete = CInt(Consulta("SELECT MAX(Membrete) FROM AVI020MEM")(0))
            Dim leyenda = CInt(Consulta("SELECT MAX(Leyenda) FROM AVI021LEY")(0))
            Dim numero As Integer = CInt(Now.Ticks Mod 900) + 100
            Consulta($"DELETE FROM {tabla} WHERE Almacen = 1 AND {llave} = @v", numero)
            Dim Fila = Function() Consulta($"SELECT Descripcion, MembreteTT, LeyendaTT, CONCAT(MostrarCodigoDeProducto + 0), Usuario FROM {tabla} WHERE Almacen = 1 AND {llave} = @v", numero)
            Dim mdi = MenuPrincipal()
            Dim rejilla As Form = Abrir(mdi, opcion)
            Dim dgv = CType(Caja(rejilla, "dgvRegistros"), DataGridView)

            CuandoAbra(editor, Sub(f)
                                   Caja(f, tbNumero).Text = numero.ToString()
                                   CType(Caja(f, "cboMembreteT"), ComboBox).SelectedValue = membrete
                                   CType(Caja(f, "cboLeyendaT"), ComboBox).SelectedValue = leyenda
                                   CType(Caja(f, chkCodigo), CheckBox).Checked = True
                                   Aceptar(f)
                               End Sub)
            CType(Caja(rejilla, "btnNuevo"), Button).PerformClick()
            Assert.Contains("El registro se grabo con el numero [" & numero & "]", contestador.Mensajes.Last())
            Assert.Equal({CObj($"{titulo} 001-{numero:000}"), membrete, leyenda, "1", Sesion.Usuario}, Fila())
            Assert.Contains(dgv.Rows.Cast(Of DataGridViewRow), Function(r) CInt(r.Cells(1).Value) = numero)
            If tabla = "AVI024COT" Then Consulta("UPDATE AVI024COT SET FolioCotizacion = 7 WHERE Almacen = 1 AND Cotizador = @v", numero)

            Seleccionar(dgv, numero)
            Dim traido As String = Nothing
            CuandoAbra(editor, Sub(f)
                                   traido = CType(Caja(f, chkCodigo), CheckBox).Checked & " " & CType(Caja(f, "cboLeyendaT"), ComboBox).SelectedValue
                                   CType(Caja(f, chkCodigo), CheckBox).Checked = False
                                   Aceptar(f)
                               End Sub)
            CType(Caja(rejilla, "btnModificar"), Button).PerformClick()
            Assert.Equal("True " & leyenda, traido)
            Assert.Equal({CObj($"{titulo} 001-{numero:000}"), membrete, leyenda, "0", Sesion.Usuario}, Fila())
            If tabla = "AVI024COT" Then Assert.Equal({CObj(7), "0"}, Consulta("SELECT FolioCotizacion, CONCAT(UsarConsecutivoGeneral + 0) FROM AVI024COT WHERE Almacen = 1 AND Cotizador = @v", numero))

            Seleccionar(dgv, numero)
            contestador.Respuesta = DialogResult.Yes
            CuandoAbra(editor, Sub(f) Aceptar(f))
            CType(Caja(rejilla, "btnBorrar"), Button).PerformClick()
            Assert.Contains("El registro ha sido borrado", contestador.Mensajes.Last())
            Assert.Null(Fila())
            Assert.DoesNotContain(dgv.Rows.Cast(Of DataGridViewRow), Function(r) CInt(r.Cells(1).Value) = numero)
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' With no letterhead on record, Nuevo shows the editor's own message and the editor closes
    ''' before it opens: the grid stays, and nothing is saved.
    ''' </summary>
    <Theory>
    <InlineData("AlmCajCajas", "frmCajas")>
    <InlineData("AlmCajCotizadores", "frmCotizadores")>
    Public Sub SinMembretesNuevoAvisaYNoAbreElEditor(opcion As String, editor As String)
        Using contestador As New ContestadorDeMensajes
            Consulta("DELETE FROM AVI020MEMD")
            Consulta("DELETE FROM AVI020MEM")
            Dim mdi = MenuPrincipal()
            Dim rejilla As Form = Abrir(mdi, opcion)
            CType(Caja(rejilla, "btnNuevo"), Button).PerformClick()
            Application.DoEvents()
            Assert.Contains("Aun no se tiene registrado algun registro de membrete y/o leyenda", contestador.Mensajes.Single())
            Assert.DoesNotContain(Application.OpenForms.Cast(Of Form), Function(f) f.Name = editor)
            Assert.False(rejilla.IsDisposed)
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Modificar on a till with its printers: the printers tab lists them; Quitar, confirmed,
    ''' empties the row and the till's record, and Aceptar saves the till with no printer.
    ''' </summary>
    <Fact>
    Public Sub QuitarLasImpresorasDeUnaCaja()
        Using contestador As New ContestadorDeMensajes With {.Respuesta = DialogResult.Yes}
            Consulta("INSERT INTO AVI020MEM (Descripcion) VALUES ('TICKET')")
            Consulta("INSERT INTO AVI021LEY (Descripcion) VALUES ('GRACIAS')")
            Dim numero As Integer = CInt(Now.Ticks Mod 900) + 100
            Consulta("DELETE FROM AVI022CAJ WHERE Almacen = 1 AND Caja = @v", numero)
            Consulta("INSERT INTO AVI022CAJ (Almacen, Caja, Descripcion, MembreteTT, LeyendaTT, ImpresoraTickets1, ImpresoraTickets2, ImpresoraDocumentos) " &
                     "SELECT 1, @v, 'CAJA', MAX(Membrete), (SELECT MAX(Leyenda) FROM AVI021LEY), 'TERMICA', 'MATRIZ', 'LASER' FROM AVI020MEM", numero)
            Dim Impresoras = Function() String.Join("|", Consulta("SELECT ImpresoraTickets1, ImpresoraTickets2, ImpresoraDocumentos FROM AVI022CAJ WHERE Almacen = 1 AND Caja = @v", numero).Select(Function(v) If(IsDBNull(v), "-", CStr(v))))
            Dim mdi = Sesion.Iniciar()
            Dim rejilla As Form = Abrir(mdi, "AlmCajCajas")
            Seleccionar(CType(Caja(rejilla, "dgvRegistros"), DataGridView), numero)
            Dim listadas As String = Nothing, quitadas As String = Nothing, enLaBase As String = Nothing
            CuandoAbra("frmCajas", Sub(f)
                                       Dim dgv = CType(Caja(f, "dgvImpresoras"), DataGridView)
                                       Dim Fila = Function() String.Join("|", Enumerable.Range(2, 3).Select(Function(c) CStr(dgv(c, 0).Value)))
                                       listadas = Fila()
                                       Prueba044CancelarFacturas.ClicEnCelda(dgv, dgv.Columns("dgvQuitarImpresora").Index, 0)
                                       quitadas = Fila()
                                       enLaBase = Impresoras()
                                       Aceptar(f)
                                   End Sub)
            CType(Caja(rejilla, "btnModificar"), Button).PerformClick()
            Assert.Equal("TERMICA|MATRIZ|LASER", listadas)
            Assert.Contains(contestador.Mensajes, Function(m) m.Contains("Se quitarán las impresoras asignadas"))
            Assert.Equal("||", quitadas)
            Assert.Equal("-|-|-", enLaBase)
            Assert.Equal("-|-|-", Impresoras())
            mdi.Dispose()
        End Using
    End Sub

End Class
