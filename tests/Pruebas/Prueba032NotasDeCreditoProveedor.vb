Imports Xunit

''' <summary>
''' Compras > Notas de crédito: 032's list (ucNDCProveedor in 046's frmNotasDeCreditoProveedor)
''' opens the editor (ucNotaDeCreditoP in frmNotaDeCreditoP) for the supplier in its filter; the
''' note is captured, saved with its balance to apply, and listed.
''' </summary>
Public Class Prueba032NotasDeCreditoProveedor

    Private Shared Function Caja(f As Control, nombre As String) As Control
        Return Prueba046Catalogos.Caja(f, nombre)
    End Function

    ''' <summary>
    ''' Nuevo with the supplier looked up in the filter: a note with no description is refused; with one it is
    ''' saved on a remission (its letter R, currency MXN, rate 1, whole value as balance) and the list shows it; Modificar
    ''' changes its value and balance, Borrar deletes it and the list drops it.
    ''' </summary>
    <Fact>
    Public Sub UnaNotaDeCreditoSeRegistraYSeLista()
        Using contestador As New ContestadorDeMensajes
            Dim nombre As String = "PROVEEDOR NDC " & Now.Ticks
            Prueba046Catalogos.Consulta("INSERT INTO AVI010PRV (Nombre) VALUES (@v)", nombre)
            Dim proveedor As Integer = CInt(Prueba046Catalogos.Consulta("SELECT Proveedor FROM AVI010PRV WHERE Nombre = @v", nombre)(0))
            ' The document types the store's purchases use, into the session through the XML cache.
            Prueba046Catalogos.Consulta("INSERT IGNORE INTO AVI003TDD (TipoDeDocumento, Descripcion, MostrarEnCompras) VALUES ('F', 'FACTURA', 1), ('R', 'REMISION', 1)")
            Dim mdi = Sesion.Iniciar()
            Prueba046MenuPropio.Clic(mdi, "HerrActualizarXMLs")
            Dim lista As Form = Prueba046Catalogos.Abrir(mdi, "ComNotasDeCredito")
            ' The supplier typed in the filter, Enter looks up its name.
            Caja(lista, "tbProveedor").Text = proveedor.ToString()
            GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Caja(lista, "tbProveedor"), {New KeyPressEventArgs(ChrW(13))})
            Assert.Equal(nombre, Caja(lista, "tbProveedorNombre").Text)

            ' The supplier's PDF of the note, picked with the PDF button in the file dialog.
            Dim pdf = IO.Path.Combine(IO.Path.GetTempPath(), "NDC" & Now.Ticks & ".pdf")
            IO.File.WriteAllText(pdf, "%PDF-1.4 NOTA")
            Prueba046Catalogos.CuandoAbra("frmNotaDeCreditoP",
                Sub(f)
                    CType(Caja(f, "cmbTipoDeDocumento"), ComboBox).SelectedValue = "R"
                    Caja(f, "tbImporteDeLaNota").Text = "150.50"
                    Dim Dialogo As New System.Windows.Forms.Timer With {.Interval = 100}
                    AddHandler Dialogo.Tick, Sub()
                                                 Dim d = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Visible AndAlso x.GetType().Name = "DialogForm")
                                                 If d Is Nothing Then Exit Sub
                                                 Dialogo.Stop()
                                                 Dim Controles As New List(Of Control)
                                                 Dim Pila As New Stack(Of Control)({d})
                                                 While Pila.Count > 0
                                                     For Each c As Control In Pila.Pop().Controls
                                                         Controles.Add(c) : Pila.Push(c)
                                                     Next
                                                 End While
                                                 ' Mono's file dialog: the path typed in its file name box, then Open.
                                                 Try
                                                     Controles.OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = pdf
                                                     Controles.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "Open" OrElse b.Text.Replace("&", "") = "Abrir").PerformClick()
                                                 Finally
                                                     If d.Visible Then d.Close()
                                                 End Try
                                             End Sub
                    Dialogo.Start()
                    CType(Caja(f, "btnPDFDeArchivo"), Button).PerformClick()
                    CType(Caja(f, "btnAceptar"), Button).PerformClick()
                    Caja(f, "tbDescripcionNDC").Text = "DEVOLUCION DE MERCANCIA"
                    CType(Caja(f, "btnAceptar"), Button).PerformClick()
                End Sub)
            CType(Caja(lista, "btnNuevo"), Button).PerformClick()
            Assert.Contains("Debe especificar una descripcion", contestador.Mensajes(0))
            Dim nota As Integer = CInt(Text.RegularExpressions.Regex.Match(contestador.Mensajes.Last(), "numero \[(\d+)\]").Groups(1).Value)
            Dim fila = Prueba046Catalogos.Consulta("SELECT Proveedor, Descripcion, TipoDeDocumento, Moneda, ImporteDevolucion, Saldo, Usuario FROM AVI032NDP WHERE IdNDCE = @v", nota)
            Assert.Equal({CObj(IO.Path.GetFileName(pdf)), "%PDF-1.4 NOTA", 13}, Prueba046Catalogos.Consulta("SELECT NombrePDF, CAST(ArchivoPDF AS CHAR), LENGTH(ArchivoPDF) FROM AVI032NDP WHERE IdNDCE = @v", nota))
            Assert.Equal($"{proveedor}|DEVOLUCION DE MERCANCIA|R|MXN|150.50|150.50|{Sesion.Usuario}", String.Join("|", fila.Select(Function(v) If(TypeOf v Is Decimal, CDec(v).ToString("0.00", Globalization.CultureInfo.InvariantCulture), v))))
            Dim rejilla = CType(Caja(lista, "dgvNotasDeCredito"), DataGridView)
            Assert.Contains(rejilla.Rows.Cast(Of DataGridViewRow), Function(r) CInt(r.Cells(2).Value) = nota AndAlso CStr(r.Cells(1).Value) = nombre)

            ' Modificar on its row brings the note; a new value is saved with its balance.
            Dim Seleccionar = Sub()
                                  rejilla.CurrentCell = rejilla.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(2).Value) = nota).Cells(0)
                                  Application.DoEvents()
                              End Sub
            Seleccionar()
            Dim traida As String = Nothing
            Prueba046Catalogos.CuandoAbra("frmNotaDeCreditoP",
                Sub(f)
                    traida = Caja(f, "tbDescripcionNDC").Text & "|" & CType(Caja(f, "cmbTipoDeDocumento"), ComboBox).Text
                    Caja(f, "tbImporteDeLaNota").Text = "99.00"
                    CType(Caja(f, "btnAceptar"), Button).PerformClick()
                End Sub)
            CType(Caja(lista, "btnModificar"), Button).PerformClick()
            Assert.Equal("DEVOLUCION DE MERCANCIA|REMISION", traida)
            Assert.Contains("[" & nota & "] se actualizo correctamente", contestador.Mensajes.Last())
            Assert.Equal("99.00|99.00", String.Join("|", Prueba046Catalogos.Consulta("SELECT ImporteDevolucion, Saldo FROM AVI032NDP WHERE IdNDCE = @v", nota).Select(Function(v) CDec(v).ToString("0.00", Globalization.CultureInfo.InvariantCulture))))

            ' Borrar on its row opens it; Aceptar, confirmed, deletes it.
            Seleccionar()
            contestador.Respuesta = DialogResult.Yes
            Prueba046Catalogos.CuandoAbra("frmNotaDeCreditoP", Sub(f) CType(Caja(f, "btnAceptar"), Button).PerformClick())
            CType(Caja(lista, "btnBorrar"), Button).PerformClick()
            For i = 1 To 30
                If Prueba046Catalogos.Consulta("SELECT IdNDCE FROM AVI032NDP WHERE IdNDCE = @v", nota) Is Nothing Then Exit For
                Threading.Thread.Sleep(100)
                Application.DoEvents()
            Next
            Assert.Contains("será eliminada", contestador.Mensajes.Last())
            Assert.Null(Prueba046Catalogos.Consulta("SELECT IdNDCE FROM AVI032NDP WHERE IdNDCE = @v", nota))
            Assert.DoesNotContain(rejilla.Rows.Cast(Of DataGridViewRow), Function(r) CInt(r.Cells(2).Value) = nota)
            mdi.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Terceros > Proveedores > Cuentas por pagar: paying an instalment of a purchase on credit, the
    ''' capture offers the supplier's credit note saved in 032 (answered Yes) and pays the instalment
    ''' with it: the supplier's balance drops by the instalment and so does the note's balance.
    ''' </summary>
    <Fact>
    Public Sub UnaNotaDeCreditoBajaElSaldoDelProveedor()
        Dim nombre As String = "PROVEEDOR NDC CXP " & Now.Ticks
        Dim compra = Prueba052CuentasPorPagar.CompraACredito(nombre, 1000D, 2)
        Dim proveedor As Integer = CInt(Prueba046Catalogos.Consulta("SELECT Proveedor FROM AVI014COM WHERE IdCompraE = @v", compra)(0))
        Dim grabada = New clsGARLERA7N.clsMantNDCProveedor().GrabarNDCProveedor(PruebaVentas.Base, "SERVIDOR", proveedor, "DEVOLUCION DE MERCANCIA", Today, "R", Nothing, Nothing, "MXN", 1D, Nothing, 600D, "CAJERO1")
        grabada.Read()
        Dim nota As Integer = CInt(grabada("IdNDCE"))
        Using contestador As New ContestadorDeMensajes With {.Respuesta = DialogResult.Yes}
            Dim mdi = Prueba052CuentasPorPagar.MenuPrincipal()
            Dim f = Prueba046Catalogos.Abrir(mdi, "TerProCuentasPorPagar")
            Caja(f, "tbProveedor").Text = nombre
            CType(Caja(f, "btnBuscar"), Button).PerformClick()
            Application.DoEvents()
            Dim cuentas = CType(Caja(f, "dgvCuentasPorPagar"), DataGridView)
            Dim Pulsar = Sub(rejilla As DataGridView, metodo As String, columna As Integer, renglon As Integer)
                             GetType(DataGridView).GetMethod(metodo, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(rejilla, {New DataGridViewCellEventArgs(columna, renglon)})
                             Application.DoEvents()
                         End Sub
            Pulsar(cuentas, "OnCellClick", 2, 0)
            Prueba046Catalogos.CuandoAbra("frmCapturaDeAbonos", Sub(c) CType(Caja(c, "btnRegistrar"), Button).PerformClick())
            Pulsar(CType(Caja(f, "dgvPagosCXP"), DataGridView), "OnCellContentClick", 7, 0)
            Assert.Contains(contestador.Mensajes, Function(m) m.StartsWith("El cliente tiene notas de credito vigentes"))
            Assert.Equal("500.00", cuentas.Rows(0).Cells(12).Value)
            mdi.Dispose()
        End Using
        Assert.Equal(500D, CDec(Prueba046Catalogos.Consulta("SELECT ImporteDelPago FROM AVI016CPG WHERE IdCompraE = @v AND IdAbonoE = 1", compra)(0)))
        Assert.Equal(100D, CDec(Prueba046Catalogos.Consulta("SELECT Saldo FROM AVI032NDP WHERE IdNDCE = @v", nota)(0)))
    End Sub

End Class
