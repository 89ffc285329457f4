Imports System.IO
Imports clsArchivosXML

''' <summary>
''' Groups the three steps of the local catalog cache: deleting the XML files, writing them again
''' from a database query, and rebuilding a DataSet from them without the database. All three
''' methods use the same keys, "TdeRSAT" through "ANA". The reading step opens each file as the key
''' plus ".xml" in the startup folder. A key that is added, renamed or removed must therefore change
''' in all three methods, or that table will be missing, stale or empty after a reload.
''' </summary>
Module mdlArchivosXML
    ''' <summary>
    ''' Asks clsProcesarArchivosXML to delete the cached file of each of the 34 keys, in the same
    ''' order CrearTablasYArchivosXML recreates them. There is no return value and no error handling
    ''' here, so what happens for a key whose file is absent depends on BorrarArchivoXML. If a key
    ''' is dropped from this list but its file is still on disk, LeerXMLyLlenarDataSet would keep
    ''' reading the old file.
    ''' </summary>
    Public Sub BorrarArchivosXML()
        ' One processor instance serves every deletion, and nothing from it is kept once the
        ' method returns.
        Dim oArchivosXML As New clsProcesarArchivosXML
        ' The first twelve keys are the tax-authority catalogs. They come first in every list of
        ' this module, and the progress count in CrearTablasYArchivosXML follows the same order.
        oArchivosXML.BorrarArchivoXML("TdeRSAT")
        oArchivosXML.BorrarArchivoXML("UsoCFDISAT")
        oArchivosXML.BorrarArchivoXML("MdePSAT")
        oArchivosXML.BorrarArchivoXML("FdePSAT")
        oArchivosXML.BorrarArchivoXML("UdeMSAT")
        oArchivosXML.BorrarArchivoXML("BancosSAT")
        oArchivosXML.BorrarArchivoXML("PaisesSAT")
        oArchivosXML.BorrarArchivoXML("EstadosSAT")
        oArchivosXML.BorrarArchivoXML("MunicipiosSAT")
        oArchivosXML.BorrarArchivoXML("TdeMSAT")
        oArchivosXML.BorrarArchivoXML("ImpRetSAT")
        oArchivosXML.BorrarArchivoXML("ImpTraSAT")
        ' From here through "PDT" are the product combo catalogs: presentations, document types,
        ' brands, departments, families, colors, sizes, base price lists and time periods. The
        ' three normalized catalogs follow.
        oArchivosXML.BorrarArchivoXML("PRE")
        oArchivosXML.BorrarArchivoXML("TDD")
        oArchivosXML.BorrarArchivoXML("MAR")
        oArchivosXML.BorrarArchivoXML("DEP")
        oArchivosXML.BorrarArchivoXML("FAM")
        oArchivosXML.BorrarArchivoXML("COL")
        oArchivosXML.BorrarArchivoXML("TAL")
        oArchivosXML.BorrarArchivoXML("LDPB")
        oArchivosXML.BorrarArchivoXML("PDT")
        oArchivosXML.BorrarArchivoXML("ExportacionSAT")
        oArchivosXML.BorrarArchivoXML("PeriodicidadSAT")
        oArchivosXML.BorrarArchivoXML("MesesSAT")
        ' The configurator row and the six level tables of the general product catalog come next.
        ' LeerXMLyLlenarDataSet gives all six level tables the same three-column schema.
        oArchivosXML.BorrarArchivoXML("ConfCPL")
        oArchivosXML.BorrarArchivoXML("GCPLN1")
        oArchivosXML.BorrarArchivoXML("GCPLN2")
        oArchivosXML.BorrarArchivoXML("GCPLN3")
        oArchivosXML.BorrarArchivoXML("GCPLN4")
        oArchivosXML.BorrarArchivoXML("GCPLN5")
        oArchivosXML.BorrarArchivoXML("GCPLN6")
        ' Warehouse layout, from bay to zone to shelf. Each deeper table repeats its parents'
        ' identifiers, so the three files are deleted and rewritten as a set.
        oArchivosXML.BorrarArchivoXML("NAV")
        oArchivosXML.BorrarArchivoXML("ZNA")
        oArchivosXML.BorrarArchivoXML("ANA")
    End Sub

    ''' <summary>
    ''' Refreshes the cache in three stages. It loads every catalog into one DataSet from the
    ''' database, deletes the old XML files, then writes one file per table while a progress form
    ''' advances one step per file. The caller's variable is replaced by the DataSet just loaded, so
    ''' the caller already holds fresh data and does not need to read the files back. The 34 writes
    ''' run in a fixed order, one after another, on the calling thread.
    ''' </summary>
    Public Sub CrearTablasYArchivosXML(ByRef dsDGyCP As DataSet)
        Dim oArchivosXML As New clsProcesarArchivosXML
        ' The progress form is shown modelessly, so this method keeps running on the UI thread
        ' while the form is visible.
        Dim fBarra As New frmProgressBar
        With fBarra
            Try
            .lblTitulo.Text = "Creando tablas y xml"
            .pbrAvance.Minimum = 0
            ' Maximum equals the number of CrearArchivoXML calls below: 12 SAT catalogs + 9
            ' product catalogs + 3 normalized catalogs + 7 configurator tables + 3 warehouse
            ' tables = 34. Each step adds 1, so the bar ends exactly full. Adding a table without
            ' raising this number would push Value past Maximum, and a ProgressBar rejects that
            ' with an ArgumentOutOfRangeException.
            .pbrAvance.Maximum = 34
            .pbrAvance.Value = 0
            .Show()
            ' All the work runs on the UI thread, so DoEvents is what lets the new form paint its
            ' title and empty bar before the database call blocks. The same call after each step
            ' repaints the label and the bar.
            Application.DoEvents()

            ' The parameter is ByRef, so assigning it here replaces the caller's DataSet
            ' reference. The caller sees the loaded tables once the method returns.
            dsDGyCP = New DataSet
            ' Every step below passes this DataSet together with one key, so the files are written
            ' from the tables this call returns.
            dsDGyCP = oMantGenerales.DSDatosGeneralesYCombosDeProductos(gBaseDeDatos, gServer)

            ' The old files are deleted only after the query has returned, so the deletion happens
            ' only once fresh data is in memory. Deleting before writing also means no file from a
            ' previous run survives for a key.
            BorrarArchivosXML()

            ' Each step writes one table under its key, updates the label, advances the bar by one
            ' and pumps messages. A step starts only when the previous one has returned.
            oArchivosXML.CrearArchivoXML(dsDGyCP, "TdeRSAT")
            .lblTitulo.Text = "Tipo de relacion SAT creado"
            ' After this first step Value is 1 of 34, and each following step adds one more.
            .pbrAvance.Value += 1
            Application.DoEvents()

            ' The usage catalog written here is later read back by LeerXMLyLlenarDataSet with its
            ' two person-type flags and its default flag.
            oArchivosXML.CrearArchivoXML(dsDGyCP, "UsoCFDISAT")
            .lblTitulo.Text = "Uso CFDI SAT creado"
            .pbrAvance.Value += 1
            Application.DoEvents()

            oArchivosXML.CrearArchivoXML(dsDGyCP, "MdePSAT")
            .lblTitulo.Text = "Metodo de pago SAT creado"
            .pbrAvance.Value += 1
            Application.DoEvents()

            oArchivosXML.CrearArchivoXML(dsDGyCP, "FdePSAT")
            .lblTitulo.Text = "Forma de pago SAT creado"
            .pbrAvance.Value += 1
            Application.DoEvents()

            ' Units of measure are the fifth step, so Value reads 5 once it completes.
            oArchivosXML.CrearArchivoXML(dsDGyCP, "UdeMSAT")
            .lblTitulo.Text = "Unidades de medida SAT creado"
            .pbrAvance.Value += 1
            Application.DoEvents()

            oArchivosXML.CrearArchivoXML(dsDGyCP, "BancosSAT")
            .lblTitulo.Text = "Bancos SAT creado"
            .pbrAvance.Value += 1
            Application.DoEvents()

            oArchivosXML.CrearArchivoXML(dsDGyCP, "PaisesSAT")
            .lblTitulo.Text = "Paises SAT creado"
            .pbrAvance.Value += 1
            Application.DoEvents()

            oArchivosXML.CrearArchivoXML(dsDGyCP, "EstadosSAT")
            .lblTitulo.Text = "Estados SAT creado"
            .pbrAvance.Value += 1
            Application.DoEvents()

            oArchivosXML.CrearArchivoXML(dsDGyCP, "MunicipiosSAT")
            .lblTitulo.Text = "Municipios SAT creado"
            .pbrAvance.Value += 1
            Application.DoEvents()

            ' Currency catalog. It is the tenth step, so Value becomes 10 here.
            oArchivosXML.CrearArchivoXML(dsDGyCP, "TdeMSAT")
            .lblTitulo.Text = "Tipos de moneda SAT creado"
            .pbrAvance.Value += 1
            Application.DoEvents()

            oArchivosXML.CrearArchivoXML(dsDGyCP, "ImpRetSAT")
            .lblTitulo.Text = "Impuestos retenidos SAT creado"
            .pbrAvance.Value += 1
            Application.DoEvents()

            ' The transferred-tax file completes the twelve SAT catalogs, leaving Value at 12.
            oArchivosXML.CrearArchivoXML(dsDGyCP, "ImpTraSAT")
            .lblTitulo.Text = "Impuestos trasladados SAT creado"
            .pbrAvance.Value += 1
            Application.DoEvents()

            ' The product catalogs start here: Value is 12 before this call and 13 after it.
            oArchivosXML.CrearArchivoXML(dsDGyCP, "PRE")
            .lblTitulo.Text = "Presentaciones creado"
            .pbrAvance.Value += 1
            Application.DoEvents()

            oArchivosXML.CrearArchivoXML(dsDGyCP, "TDD")
            .lblTitulo.Text = "Tipo de documento creado"
            .pbrAvance.Value += 1
            Application.DoEvents()

            oArchivosXML.CrearArchivoXML(dsDGyCP, "MAR")
            .lblTitulo.Text = "Marcas creado"
            .pbrAvance.Value += 1
            Application.DoEvents()

            oArchivosXML.CrearArchivoXML(dsDGyCP, "DEP")
            .lblTitulo.Text = "Departamentos creado"
            .pbrAvance.Value += 1
            Application.DoEvents()

            oArchivosXML.CrearArchivoXML(dsDGyCP, "FAM")
            .lblTitulo.Text = "Familias creado"
            .pbrAvance.Value += 1
            Application.DoEvents()

            oArchivosXML.CrearArchivoXML(dsDGyCP, "COL")
            .lblTitulo.Text = "Colores creado"
            .pbrAvance.Value += 1
            Application.DoEvents()

            oArchivosXML.CrearArchivoXML(dsDGyCP, "TAL")
            .lblTitulo.Text = "Tallas creado"
            .pbrAvance.Value += 1
            Application.DoEvents()

            ' The base price list is step 20, and the time periods that follow make it 21.
            oArchivosXML.CrearArchivoXML(dsDGyCP, "LDPB")
            .lblTitulo.Text = "LDP Base creado"
            .pbrAvance.Value += 1
            Application.DoEvents()

            oArchivosXML.CrearArchivoXML(dsDGyCP, "PDT")
            .lblTitulo.Text = "Periodos de tiempo creado"
            .pbrAvance.Value += 1
            Application.DoEvents()

            ' The three normalized catalogs follow, bringing Value to 24 after MesesSAT.
            oArchivosXML.CrearArchivoXML(dsDGyCP, "ExportacionSAT")
            .lblTitulo.Text = "Exportacion SAT creado"
            .pbrAvance.Value += 1
            Application.DoEvents()

            oArchivosXML.CrearArchivoXML(dsDGyCP, "PeriodicidadSAT")
            .lblTitulo.Text = "Periodicidad SAT creado"
            .pbrAvance.Value += 1
            Application.DoEvents()

            oArchivosXML.CrearArchivoXML(dsDGyCP, "MesesSAT")
            .lblTitulo.Text = "Meses SAT creado"
            .pbrAvance.Value += 1
            Application.DoEvents()

            'Estructuras del catalogo general
            oArchivosXML.CrearArchivoXML(dsDGyCP, "ConfCPL")
            ' Value becomes 25 after the configurator file. The six level files then add one step
            ' each, up to 31.
            .lblTitulo.Text = "ConfCPL creado"
            .pbrAvance.Value += 1
            Application.DoEvents()

            ' The level files are written in order from 1 to 6, the same order the reading side
            ' uses to rebuild them.
            oArchivosXML.CrearArchivoXML(dsDGyCP, "GCPLN1")
            .lblTitulo.Text = "GCPLN1 creado"
            .pbrAvance.Value += 1
            Application.DoEvents()

            oArchivosXML.CrearArchivoXML(dsDGyCP, "GCPLN2")
            .lblTitulo.Text = "GCPLN2 creado"
            .pbrAvance.Value += 1
            Application.DoEvents()

            oArchivosXML.CrearArchivoXML(dsDGyCP, "GCPLN3")
            .lblTitulo.Text = "GCPLN3 creado"
            .pbrAvance.Value += 1
            Application.DoEvents()

            oArchivosXML.CrearArchivoXML(dsDGyCP, "GCPLN4")
            .lblTitulo.Text = "GCPLN4 creado"
            .pbrAvance.Value += 1
            Application.DoEvents()

            oArchivosXML.CrearArchivoXML(dsDGyCP, "GCPLN5")
            .lblTitulo.Text = "GCPLN5 creado"
            .pbrAvance.Value += 1
            Application.DoEvents()

            oArchivosXML.CrearArchivoXML(dsDGyCP, "GCPLN6")
            .lblTitulo.Text = "GCPLN6 creado"
            .pbrAvance.Value += 1
            Application.DoEvents()

            'Estructuras de almacen
            oArchivosXML.CrearArchivoXML(dsDGyCP, "NAV")
            ' The warehouse files close the sequence: NAV takes Value to 32, ZNA to 33 and ANA to
            ' 34.
            .lblTitulo.Text = "NAV creado"
            .pbrAvance.Value += 1
            Application.DoEvents()

            oArchivosXML.CrearArchivoXML(dsDGyCP, "ZNA")
            .lblTitulo.Text = "ZNA creado"
            .pbrAvance.Value += 1
            Application.DoEvents()

            oArchivosXML.CrearArchivoXML(dsDGyCP, "ANA")
            .lblTitulo.Text = "ANA creado"
            ' This last increment makes Value equal to Maximum (34), so the bar shows complete
            ' just before the form goes away.
            .pbrAvance.Value += 1
            Application.DoEvents()

            Finally
                ' Disposing the progress form closes it once all 34 steps are done, or as soon as a step throws.
                fBarra.Dispose()
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds the cached catalogs without the database. It declares 34 typed DataTables and adds
    ''' them to the caller's DataSet, then reads each key's XML file from the startup folder; every
    ''' element carrying attributes becomes one row. Each file has its own Try, so an exception
    ''' while reading one file ends only that table's load, and the rest are still read. Tables
    ''' exist even when their file yields no rows. The DataSet must not be Nothing or already hold
    ''' these table names.
    ''' </summary>
    Public Sub LeerXMLyLlenarDataSet(ByRef dsDGyCP As DataSet)
        'DATATABLES DE COMBOS DE PRODUCTOS*************************************************
        Dim dtTipoDeRelacionSAT As New DataTable("TdeRSAT")
        ' Each DataTable name is the same key used for the file name and by
        ' CrearTablasYArchivosXML. Forms that look tables up by name therefore find the same names
        ' whether the data came from the database or from these files.
        Dim dtUsoCFDISAT As New DataTable("UsoCFDISAT")
        Dim dtMetodoDePagoSAT As New DataTable("MdePSAT")
        Dim dtFormaDePagoSAT As New DataTable("FdePSAT")
        Dim dtUnidadDeMedidaSAT As New DataTable("UdeMSAT")
        Dim dtBancosSAT As New DataTable("BancosSAT")
        Dim dtPaisesSAT As New DataTable("PaisesSAT")
        Dim dtEstadosSAT As New DataTable("EstadosSAT")
        Dim dtMunicipiosSAT As New DataTable("MunicipiosSAT")
        Dim dtTipoDeMonedaSAT As New DataTable("TdeMSAT")
        Dim dtImpuestoRetenidoSAT As New DataTable("ImpRetSAT")
        Dim dtImpuestoTrasladadoSAT As New DataTable("ImpTraSAT")
        Dim dtPresentaciones As New DataTable("PRE")
        Dim dtTiposDocuemneto As New DataTable("TDD")
        Dim dtMarcas As New DataTable("MAR")
        Dim dtDepartamentos As New DataTable("DEP")
        Dim dtFamilias As New DataTable("FAM")
        Dim dtColores As New DataTable("COL")
        Dim dtTallas As New DataTable("TAL")
        Dim dtLdpBase As New DataTable("LDPB")
        Dim dtPeridosDeTiempo As New DataTable("PDT")

        'DATATABLES DE CATALOGOS NORMALIZADOS*************************************************
        Dim dtExportacion As New DataTable("ExportacionSAT")
        ' These normalized catalogs hold only a string code and a string description, so reading
        ' them cannot fail on a type conversion.
        Dim dtPeriodicidad As New DataTable("PeriodicidadSAT")
        Dim dtMeses As New DataTable("MesesSAT")

        'DATATABLES DE CATALOGO GENERAL DE PRODUCTOS ************************************************

        'CONFIGURADOR
        Dim dtConfCPL As New DataTable("ConfCPL")
        ' The six level tables share one schema. Which levels a product structure uses is
        ' described by the ConfCPL columns, not by these tables.
        Dim dtGCPLN1 As New DataTable("GCPLN1")
        Dim dtGCPLN2 As New DataTable("GCPLN2")
        Dim dtGCPLN3 As New DataTable("GCPLN3")
        Dim dtGCPLN4 As New DataTable("GCPLN4")
        Dim dtGCPLN5 As New DataTable("GCPLN5")
        Dim dtGCPLN6 As New DataTable("GCPLN6")

        'DATATABLES DE CATALOGO DE ALMACEN*************************************************
        Dim dtAlmacenesNaves As New DataTable("NAV")
        ' The warehouse tables carry their full parent keys: a zone row has Almacen and IdNave,
        ' and a shelf row adds IdZona. A row can therefore be matched to its parent by comparing
        ' values, since no DataRelation is declared in this method.
        Dim dtAlmacenesNavesZonas As New DataTable("ZNA")
        Dim dtAlmacenesNavesZonasAnaqeles As New DataTable("ANA")

        'COLUMNAS PARA EL DATATABLE DE TIPOS DE RELACION SAT*************************************************
        dtTipoDeRelacionSAT.Columns.Add("TipoDeRelacion", Type.GetType("System.String"))
        ' The columns are typed, so each attribute value, which the reader always returns as text,
        ' is converted when it is stored. Text that cannot be converted raises an exception at the
        ' assignment, and the Try around that file catches it.
        dtTipoDeRelacionSAT.Columns.Add("Descripcion", Type.GetType("System.String"))
        dtTipoDeRelacionSAT.Columns.Add("InicioVigencia", Type.GetType("System.DateTime"))
        dtTipoDeRelacionSAT.Columns.Add("FinVigencia", Type.GetType("System.DateTime"))
        ' DataTableCollection.Add refuses a second table with the same name. Calling this method
        ' twice on the same DataSet therefore throws here, before any file is read, so the caller
        ' must pass a new or emptied DataSet.
        dsDGyCP.Tables.Add(dtTipoDeRelacionSAT)

        'COLUMNAS PARA EL DATATABLE DE USO CFDI SAT*************************************************
        dtUsoCFDISAT.Columns.Add("UsoCFDI", Type.GetType("System.String"))
        dtUsoCFDISAT.Columns.Add("Descripcion", Type.GetType("System.String"))
        ' Boolean columns accept text such as "True" or "false", case-insensitively. A value like
        ' "1" cannot be converted to Boolean, and the resulting exception ends the load of that
        ' file at the current element.
        dtUsoCFDISAT.Columns.Add("PersonaFisica", Type.GetType("System.Boolean"))
        dtUsoCFDISAT.Columns.Add("PersonaMoral", Type.GetType("System.Boolean"))
        dtUsoCFDISAT.Columns.Add("InicioVigencia", Type.GetType("System.DateTime"))
        dtUsoCFDISAT.Columns.Add("FinVigencia", Type.GetType("System.DateTime"))
        dtUsoCFDISAT.Columns.Add("RegimenFiscalReceptor", Type.GetType("System.String"))
        dtUsoCFDISAT.Columns.Add("Predeterminado", Type.GetType("System.Boolean"))
        ' No primary key or unique constraint is defined on any table here, so duplicated elements
        ' in a file produce duplicated rows instead of an error.
        dsDGyCP.Tables.Add(dtUsoCFDISAT)

        'COLUMNAS PARA EL DATATABLE DE METODOS DE PAGO SAT*************************************************
        dtMetodoDePagoSAT.Columns.Add("MetodoDePago", Type.GetType("System.String"))
        dtMetodoDePagoSAT.Columns.Add("Descripcion", Type.GetType("System.String"))
        dtMetodoDePagoSAT.Columns.Add("InicioVigencia", Type.GetType("System.DateTime"))
        dtMetodoDePagoSAT.Columns.Add("FinVigencia", Type.GetType("System.DateTime"))
        dtMetodoDePagoSAT.Columns.Add("Predeterminado", Type.GetType("System.Boolean"))
        ' Declaring the columns before reading fixes the schema. An attribute in the file with no
        ' matching Case below is ignored; it is not added as a new column.
        dsDGyCP.Tables.Add(dtMetodoDePagoSAT)

        'COLUMNAS PARA EL DATATABLE DE FORMAS DE PAGO SAT*************************************************
        dtFormaDePagoSAT.Columns.Add("FormaDePago", Type.GetType("System.String"))
        dtFormaDePagoSAT.Columns.Add("Descripcion", Type.GetType("System.String"))
        ' Bancarizado is an Int32 column, unlike the Boolean flags of other catalogs. It takes
        ' numeric text such as "0" or "1", not "True".
        dtFormaDePagoSAT.Columns.Add("Bancarizado", Type.GetType("System.Int32"))
        dtFormaDePagoSAT.Columns.Add("NumeroDeOperacion", Type.GetType("System.String"))
        dtFormaDePagoSAT.Columns.Add("RFCEmisorCuentaOrdenante", Type.GetType("System.String"))
        dtFormaDePagoSAT.Columns.Add("CuentaOrdenante", Type.GetType("System.String"))
        dtFormaDePagoSAT.Columns.Add("PatronCuentaOrdenante", Type.GetType("System.String"))
        dtFormaDePagoSAT.Columns.Add("RFCEmisorCuentaBeneficiario", Type.GetType("System.String"))
        dtFormaDePagoSAT.Columns.Add("CuentaBeneficiario", Type.GetType("System.String"))
        dtFormaDePagoSAT.Columns.Add("PatronCuentaBeneficiaria", Type.GetType("System.String"))
        dtFormaDePagoSAT.Columns.Add("TipoCadenaPago", Type.GetType("System.String"))
        dtFormaDePagoSAT.Columns.Add("NombreBancoEmisorCuentaOrdenanteExtranjero", Type.GetType("System.String"))
        dtFormaDePagoSAT.Columns.Add("InicioVigencia", Type.GetType("System.DateTime"))
        dtFormaDePagoSAT.Columns.Add("FinVigencia", Type.GetType("System.DateTime"))
        dtFormaDePagoSAT.Columns.Add("Seleccionable", Type.GetType("System.Boolean"))
        dtFormaDePagoSAT.Columns.Add("Terminacion", Type.GetType("System.String"))
        ' The order of Columns.Add sets the column order shown in bound grids. The reading loop
        ' assigns cells by name, so reordering these lines changes only the display.
        dsDGyCP.Tables.Add(dtFormaDePagoSAT)

        'COLUMNAS PARA EL DATATABLE DE UNIDADES DE MEDIDA SAT*************************************************
        dtUnidadDeMedidaSAT.Columns.Add("ClaveUnidad", Type.GetType("System.String"))
        dtUnidadDeMedidaSAT.Columns.Add("Nombre", Type.GetType("System.String"))
        dtUnidadDeMedidaSAT.Columns.Add("Descripcion", Type.GetType("System.String"))
        dtUnidadDeMedidaSAT.Columns.Add("Nota", Type.GetType("System.String"))
        dtUnidadDeMedidaSAT.Columns.Add("InicioVigencia", Type.GetType("System.DateTime"))
        dtUnidadDeMedidaSAT.Columns.Add("FinVigencia", Type.GetType("System.DateTime"))
        dtUnidadDeMedidaSAT.Columns.Add("Simbolo", Type.GetType("System.String"))
        dtUnidadDeMedidaSAT.Columns.Add("Predeterminado", Type.GetType("System.Boolean"))
        ' Predeterminado appears in several catalogs. This method only stores it; choosing a
        ' default row is left to whatever code reads these tables.
        dsDGyCP.Tables.Add(dtUnidadDeMedidaSAT)

        'COLUMNAS PARA EL DATATABLE DE BANCOS SAT*************************************************
        dtBancosSAT.Columns.Add("Banco", Type.GetType("System.String"))
        dtBancosSAT.Columns.Add("Descripcion", Type.GetType("System.String"))
        dtBancosSAT.Columns.Add("RazonSocial", Type.GetType("System.String"))
        dtBancosSAT.Columns.Add("RFC", Type.GetType("System.String"))
        ' All four bank columns are strings, so a bank row can be lost to an XML or file error but
        ' never to a conversion.
        dsDGyCP.Tables.Add(dtBancosSAT)

        'COLUMNAS PARA EL DATATABLE DE PAISES SAT*************************************************
        dtPaisesSAT.Columns.Add("Pais", Type.GetType("System.String"))
        dtPaisesSAT.Columns.Add("Descripcion", Type.GetType("System.String"))
        dtPaisesSAT.Columns.Add("FormatoCodigoPostal", Type.GetType("System.String"))
        dtPaisesSAT.Columns.Add("FormatoRegistroIdTributaria", Type.GetType("System.String"))
        dtPaisesSAT.Columns.Add("ValidacionRegistroIdTributaria", Type.GetType("System.String"))
        dtPaisesSAT.Columns.Add("Agrupaciones", Type.GetType("System.String"))
        ' Visible and Predeterminado are stored as Boolean. A row whose element lacks either
        ' attribute keeps DBNull there, which is neither True nor False when tested.
        dtPaisesSAT.Columns.Add("Predeterminado", Type.GetType("System.Boolean"))
        dtPaisesSAT.Columns.Add("Visible", Type.GetType("System.Boolean"))
        dsDGyCP.Tables.Add(dtPaisesSAT)

        'COLUMNAS PARA EL DATATABLE DE ESTADOS SAT*************************************************
        dtEstadosSAT.Columns.Add("Pais", Type.GetType("System.String"))
        ' State rows repeat their Pais code. A state is paired with its country by comparing these
        ' values.
        dtEstadosSAT.Columns.Add("Estado", Type.GetType("System.String"))
        dtEstadosSAT.Columns.Add("Nombre", Type.GetType("System.String"))
        dtEstadosSAT.Columns.Add("InicioVigencia", Type.GetType("System.DateTime"))
        dtEstadosSAT.Columns.Add("FinVigencia", Type.GetType("System.DateTime"))
        dsDGyCP.Tables.Add(dtEstadosSAT)

        'COLUMNAS PARA EL DATATABLE DE MUNCIPIOS SAT*************************************************
        dtMunicipiosSAT.Columns.Add("Pais", Type.GetType("System.String"))
        ' Municipality rows hold both Pais and Estado, so a municipality belongs to the (Pais,
        ' Estado) pair on its own row.
        dtMunicipiosSAT.Columns.Add("Estado", Type.GetType("System.String"))
        dtMunicipiosSAT.Columns.Add("Municipio", Type.GetType("System.String"))
        dtMunicipiosSAT.Columns.Add("Descripcion", Type.GetType("System.String"))
        dtMunicipiosSAT.Columns.Add("InicioVigencia", Type.GetType("System.DateTime"))
        dtMunicipiosSAT.Columns.Add("FinVigencia", Type.GetType("System.DateTime"))
        dsDGyCP.Tables.Add(dtMunicipiosSAT)

        'COLUMNAS PARA EL DATATABLE DE TIPOS DE MONEDA SAT*************************************************
        dtTipoDeMonedaSAT.Columns.Add("Moneda", Type.GetType("System.String"))
        dtTipoDeMonedaSAT.Columns.Add("Descripcion", Type.GetType("System.String"))
        ' Decimales is an integer, while PorcentajeVariacion and the three exchange values are
        ' Decimal. Their text must parse as a number, or the load of this file stops at that
        ' element.
        dtTipoDeMonedaSAT.Columns.Add("Decimales", Type.GetType("System.Int32"))
        dtTipoDeMonedaSAT.Columns.Add("PorcentajeVariacion", Type.GetType("System.Decimal"))
        dtTipoDeMonedaSAT.Columns.Add("InicioVigencia", Type.GetType("System.DateTime"))
        dtTipoDeMonedaSAT.Columns.Add("FinVigencia", Type.GetType("System.DateTime"))
        dtTipoDeMonedaSAT.Columns.Add("ValorDeCompra", Type.GetType("System.Decimal"))
        dtTipoDeMonedaSAT.Columns.Add("ValorDeVenta", Type.GetType("System.Decimal"))
        dtTipoDeMonedaSAT.Columns.Add("ValorPromedio", Type.GetType("System.Decimal"))
        dtTipoDeMonedaSAT.Columns.Add("Predeterminado", Type.GetType("System.Boolean"))
        dtTipoDeMonedaSAT.Columns.Add("Visible", Type.GetType("System.Boolean"))
        dsDGyCP.Tables.Add(dtTipoDeMonedaSAT)

        'COLUMNAS PARA EL DATATABLE DE IMPUESTOS RETENIDOS SAT*************************************************
        dtImpuestoRetenidoSAT.Columns.Add("Impuesto", Type.GetType("System.String"))
        ' Porcentaje is Int32 in both tax tables. Text "16" stores 16, while text "16.5" cannot be
        ' converted to Int32 and stops the load of the file.
        dtImpuestoRetenidoSAT.Columns.Add("Porcentaje", Type.GetType("System.Int32"))
        dtImpuestoRetenidoSAT.Columns.Add("Descripcion", Type.GetType("System.String"))
        dtImpuestoRetenidoSAT.Columns.Add("RangoOFijo", Type.GetType("System.String"))
        dtImpuestoRetenidoSAT.Columns.Add("ValorMinimo", Type.GetType("System.Decimal"))
        dtImpuestoRetenidoSAT.Columns.Add("ValorMaximo", Type.GetType("System.Decimal"))
        dtImpuestoRetenidoSAT.Columns.Add("Factor", Type.GetType("System.String"))
        dtImpuestoRetenidoSAT.Columns.Add("LocalOFederal", Type.GetType("System.String"))
        dtImpuestoRetenidoSAT.Columns.Add("ObjetoImp", Type.GetType("System.Boolean"))
        dtImpuestoRetenidoSAT.Columns.Add("RegimenQueAplica", Type.GetType("System.String"))
        dsDGyCP.Tables.Add(dtImpuestoRetenidoSAT)

        'COLUMNAS PARA EL DATATABLE DE IMPUESTOS TRASLADADOS SAT*************************************************
        dtImpuestoTrasladadoSAT.Columns.Add("Impuesto", Type.GetType("System.String"))
        ' The transferred-tax table has exactly the same ten columns as the withheld-tax table
        ' above, so the two files are read with identical attribute lists.
        dtImpuestoTrasladadoSAT.Columns.Add("Porcentaje", Type.GetType("System.Int32"))
        dtImpuestoTrasladadoSAT.Columns.Add("Descripcion", Type.GetType("System.String"))
        dtImpuestoTrasladadoSAT.Columns.Add("RangoOFijo", Type.GetType("System.String"))
        dtImpuestoTrasladadoSAT.Columns.Add("ValorMinimo", Type.GetType("System.Decimal"))
        dtImpuestoTrasladadoSAT.Columns.Add("ValorMaximo", Type.GetType("System.Decimal"))
        dtImpuestoTrasladadoSAT.Columns.Add("Factor", Type.GetType("System.String"))
        dtImpuestoTrasladadoSAT.Columns.Add("LocalOFederal", Type.GetType("System.String"))
        dtImpuestoTrasladadoSAT.Columns.Add("ObjetoImp", Type.GetType("System.Boolean"))
        dtImpuestoTrasladadoSAT.Columns.Add("RegimenQueAplica", Type.GetType("System.String"))
        dsDGyCP.Tables.Add(dtImpuestoTrasladadoSAT)

        'COLUMNAS PARA EL DATATABLE DE PRESENTACIONES*************************************************
        dtPresentaciones.Columns.Add("Presentacion", Type.GetType("System.Int32"))
        ' Presentacion is an integer key. The four Permite/Permitir flags and Predeterminado are
        ' Boolean, and each stays DBNull when its attribute is missing.
        dtPresentaciones.Columns.Add("Descripcion", Type.GetType("System.String"))
        dtPresentaciones.Columns.Add("PermiteFracciones", Type.GetType("System.Boolean"))
        dtPresentaciones.Columns.Add("PermitirCambiarCantidadDeProducto", Type.GetType("System.Boolean"))
        dtPresentaciones.Columns.Add("PermitirCambiarImporteDelProducto", Type.GetType("System.Boolean"))
        dtPresentaciones.Columns.Add("PermitirCambiarDescripcionDelProducto", Type.GetType("System.Boolean"))
        dtPresentaciones.Columns.Add("Predeterminado", Type.GetType("System.Boolean"))
        dtPresentaciones.Columns.Add("Usuario", Type.GetType("System.String"))
        dtPresentaciones.Columns.Add("FechaDeActualizacion", Type.GetType("System.DateTime"))
        dsDGyCP.Tables.Add(dtPresentaciones)

        'COLUMNAS PARA EL DATATABLE DE TIPOS DE DOCUMENTO*************************************************
        dtTiposDocuemneto.Columns.Add("TipoDeDocumento", Type.GetType("System.String"))
        ' TipoDeDocumento is a string key, unlike the integer keys of the product catalogs that
        ' follow.
        dtTiposDocuemneto.Columns.Add("Descripcion", Type.GetType("System.String"))
        dtTiposDocuemneto.Columns.Add("MostrarEnCompras", Type.GetType("System.Boolean"))
        dtTiposDocuemneto.Columns.Add("PermitirCapturaDirecta", Type.GetType("System.Boolean"))
        dtTiposDocuemneto.Columns.Add("Usuario", Type.GetType("System.String"))
        dtTiposDocuemneto.Columns.Add("FechaDeActualizacion", Type.GetType("System.DateTime"))
        dsDGyCP.Tables.Add(dtTiposDocuemneto)

        'COLUMNAS PARA EL DATATABLE DE MARCAS*************************************************
        dtMarcas.Columns.Add("Marca", Type.GetType("System.Int32"))
        ' Marca is an Int32 column, so non-numeric text in the Marca attribute stops this file's
        ' load.
        dtMarcas.Columns.Add("Descripcion", Type.GetType("System.String"))
        dtMarcas.Columns.Add("Predeterminado", Type.GetType("System.Boolean"))
        dtMarcas.Columns.Add("Usuario", Type.GetType("System.String"))
        dtMarcas.Columns.Add("FechaDeActualizacion", Type.GetType("System.DateTime"))
        dsDGyCP.Tables.Add(dtMarcas)

        'COLUMNAS PARA EL DATATABLE DE DEPARTAMENTOS*************************************************
        dtDepartamentos.Columns.Add("Departamento", Type.GetType("System.Int32"))
        ' Departamento keys are integers, and the family table reuses this value to point at its
        ' department.
        dtDepartamentos.Columns.Add("Descripcion", Type.GetType("System.String"))
        dtDepartamentos.Columns.Add("Observaciones", Type.GetType("System.String"))
        dtDepartamentos.Columns.Add("Predeterminado", Type.GetType("System.Boolean"))
        dtDepartamentos.Columns.Add("Usuario", Type.GetType("System.String"))
        dtDepartamentos.Columns.Add("FechaDeActualizacion", Type.GetType("System.DateTime"))
        dsDGyCP.Tables.Add(dtDepartamentos)

        'COLUMNAS PARA EL DATATABLE DE FAMILIAS*************************************************
        dtFamilias.Columns.Add("Departamento", Type.GetType("System.Int32"))
        ' A family is identified by the pair Departamento and Familia, both integers. Neither
        ' value is unique on its own in this schema.
        dtFamilias.Columns.Add("Familia", Type.GetType("System.Int32"))
        dtFamilias.Columns.Add("Descripcion", Type.GetType("System.String"))
        dtFamilias.Columns.Add("Observaciones", Type.GetType("System.String"))
        dtFamilias.Columns.Add("Usuario", Type.GetType("System.String"))
        dtFamilias.Columns.Add("FechaDeActualizacion", Type.GetType("System.DateTime"))
        dsDGyCP.Tables.Add(dtFamilias)

        'COLUMNAS PARA EL DATATABLE DE COLORES*************************************************
        dtColores.Columns.Add("Color", Type.GetType("System.Int32"))
        ' ColorAbreviado is a free string, and no MaxLength is set on the column.
        dtColores.Columns.Add("Descripcion", Type.GetType("System.String"))
        dtColores.Columns.Add("ColorAbreviado", Type.GetType("System.String"))
        dtColores.Columns.Add("Usuario", Type.GetType("System.String"))
        dtColores.Columns.Add("FechaDeActualizacion", Type.GetType("System.DateTime"))
        dsDGyCP.Tables.Add(dtColores)

        'COLUMNAS PARA EL DATATABLE DE TALLAS*************************************************
        dtTallas.Columns.Add("Talla", Type.GetType("System.Int32"))
        ' Sizes have the same shape as colors: an integer key, a description and a short
        ' abbreviation.
        dtTallas.Columns.Add("Descripcion", Type.GetType("System.String"))
        dtTallas.Columns.Add("MedidaAbreviada", Type.GetType("System.String"))
        dtTallas.Columns.Add("Usuario", Type.GetType("System.String"))
        dtTallas.Columns.Add("FechaDeActualizacion", Type.GetType("System.DateTime"))
        dsDGyCP.Tables.Add(dtTallas)

        'COLUMNAS PARA EL DATATABLE DE LDP BASE*************************************************
        dtLdpBase.Columns.Add("Lista", Type.GetType("System.Int32"))
        ' Porcentaje is a String column here, although it is Int32 in the tax tables. Whatever
        ' text the file holds is stored unchanged, with no numeric check.
        dtLdpBase.Columns.Add("Porcentaje", Type.GetType("System.String"))
        dtLdpBase.Columns.Add("MostrarComoOpcionDePrecio", Type.GetType("System.Boolean"))
        ' CantidadDeProducto is Decimal, so fractional quantities such as 2.5 are kept.
        dtLdpBase.Columns.Add("CantidadDeProducto", Type.GetType("System.Decimal"))
        dtLdpBase.Columns.Add("Descripcion", Type.GetType("System.String"))
        dtLdpBase.Columns.Add("RequiereAutorizacion", Type.GetType("System.Boolean"))
        dtLdpBase.Columns.Add("Usuario", Type.GetType("System.String"))
        dtLdpBase.Columns.Add("FechaDeActualizacion", Type.GetType("System.DateTime"))
        dsDGyCP.Tables.Add(dtLdpBase)

        'COLUMNAS PARA EL DATATABLE DE PERIODOS DE TIEMPO*************************************************
        dtPeridosDeTiempo.Columns.Add("Periodo", Type.GetType("System.Int32"))
        dtPeridosDeTiempo.Columns.Add("Descripcion", Type.GetType("System.String"))
        ' EquivalenciaEnDias is an integer count of days for each period, so a value like "30"
        ' stores 30.
        dtPeridosDeTiempo.Columns.Add("EquivalenciaEnDias", Type.GetType("System.Int32"))
        dtPeridosDeTiempo.Columns.Add("Usuario", Type.GetType("System.String"))
        dtPeridosDeTiempo.Columns.Add("FechaDeActualizacion", Type.GetType("System.DateTime"))
        dsDGyCP.Tables.Add(dtPeridosDeTiempo)

        'COLUMNAS PARA EL DATATABLE DE EXPORTACION*************************************************
        dtExportacion.Columns.Add("Exportacion", Type.GetType("System.String"))
        ' The Exportacion, Periodicidad and Meses tables each hold only a code and a description
        ' as strings.
        dtExportacion.Columns.Add("Descripcion", Type.GetType("System.String"))
        dsDGyCP.Tables.Add(dtExportacion)

        'COLUMNAS PARA EL DATATABLE DE PERIODICIDAD*************************************************
        dtPeriodicidad.Columns.Add("Periodicidad", Type.GetType("System.String"))
        dtPeriodicidad.Columns.Add("Descripcion", Type.GetType("System.String"))
        dsDGyCP.Tables.Add(dtPeriodicidad)

        'COLUMNAS PARA EL DATATABLE DE MESES*************************************************
        dtMeses.Columns.Add("Meses", Type.GetType("System.String"))
        dtMeses.Columns.Add("Descripcion", Type.GetType("System.String"))
        dsDGyCP.Tables.Add(dtMeses)

        'CONFIGURADOR
        'COLUMNAS PARA EL DATATABLE DE CONFIGURADOR DE CATALOGO GENERAL DE PRODUCTOS*************************************************
        dtConfCPL.Columns.Add("Id", Type.GetType("System.Int32"))
        ' The configurator keeps each level's settings in its own group of columns. Level 1 has
        ' four columns; levels 2 to 6 have five because they add UltimoNivel. That gives 2 + 4 +
        ' 5×5 + 2 = 33 columns in all.
        dtConfCPL.Columns.Add("Uso", Type.GetType("System.String"))
        dtConfCPL.Columns.Add("TipoDeCaracteresN1", Type.GetType("System.String"))
        dtConfCPL.Columns.Add("CantidadDeCaracteresN1", Type.GetType("System.Int32"))
        dtConfCPL.Columns.Add("DescripcionN1", Type.GetType("System.String"))
        dtConfCPL.Columns.Add("UsarTablaN1", Type.GetType("System.String"))

        ' UltimoNivelN2 through UltimoNivelN6 are Boolean, and level 1 has no such flag.
        dtConfCPL.Columns.Add("UltimoNivelN2", Type.GetType("System.Boolean"))
        dtConfCPL.Columns.Add("TipoDeCaracteresN2", Type.GetType("System.String"))
        dtConfCPL.Columns.Add("CantidadDeCaracteresN2", Type.GetType("System.Int32"))
        dtConfCPL.Columns.Add("DescripcionN2", Type.GetType("System.String"))
        dtConfCPL.Columns.Add("UsarTablaN2", Type.GetType("System.String"))

        dtConfCPL.Columns.Add("UltimoNivelN3", Type.GetType("System.Boolean"))
        dtConfCPL.Columns.Add("TipoDeCaracteresN3", Type.GetType("System.String"))
        dtConfCPL.Columns.Add("CantidadDeCaracteresN3", Type.GetType("System.Int32"))
        dtConfCPL.Columns.Add("DescripcionN3", Type.GetType("System.String"))
        dtConfCPL.Columns.Add("UsarTablaN3", Type.GetType("System.String"))

        dtConfCPL.Columns.Add("UltimoNivelN4", Type.GetType("System.Boolean"))
        dtConfCPL.Columns.Add("TipoDeCaracteresN4", Type.GetType("System.String"))
        dtConfCPL.Columns.Add("CantidadDeCaracteresN4", Type.GetType("System.Int32"))
        dtConfCPL.Columns.Add("DescripcionN4", Type.GetType("System.String"))
        dtConfCPL.Columns.Add("UsarTablaN4", Type.GetType("System.String"))

        dtConfCPL.Columns.Add("UltimoNivelN5", Type.GetType("System.Boolean"))
        dtConfCPL.Columns.Add("TipoDeCaracteresN5", Type.GetType("System.String"))
        dtConfCPL.Columns.Add("CantidadDeCaracteresN5", Type.GetType("System.Int32"))
        dtConfCPL.Columns.Add("DescripcionN5", Type.GetType("System.String"))
        dtConfCPL.Columns.Add("UsarTablaN5", Type.GetType("System.String"))

        dtConfCPL.Columns.Add("UltimoNivelN6", Type.GetType("System.Boolean"))
        dtConfCPL.Columns.Add("TipoDeCaracteresN6", Type.GetType("System.String"))
        dtConfCPL.Columns.Add("CantidadDeCaracteresN6", Type.GetType("System.Int32"))
        dtConfCPL.Columns.Add("DescripcionN6", Type.GetType("System.String"))
        dtConfCPL.Columns.Add("UsarTablaN6", Type.GetType("System.String"))

        dtConfCPL.Columns.Add("Usuario", Type.GetType("System.String"))
        ' The configurator row carries the user and update timestamp, like the other product
        ' catalogs.
        dtConfCPL.Columns.Add("FechaDeActualizacion", Type.GetType("System.DateTime"))
        dsDGyCP.Tables.Add(dtConfCPL)

        'COLUMNAS PARA EL DATATABLE DEL NIVEL 1 DEL CATALOGO GENERAL DE PRODUCTOS*************************************************
        dtGCPLN1.Columns.Add("IdEstructura", Type.GetType("System.Int32"))
        ' IdEstructura is an integer, while Codigo and Descripcion are strings. The same three
        ' columns are declared for every level up to 6.
        dtGCPLN1.Columns.Add("Codigo", Type.GetType("System.String"))
        dtGCPLN1.Columns.Add("Descripcion", Type.GetType("System.String"))
        dsDGyCP.Tables.Add(dtGCPLN1)

        'COLUMNAS PARA EL DATATABLE DEL NIVEL 2 DEL CATALOGO GENERAL DE PRODUCTOS*************************************************
        dtGCPLN2.Columns.Add("IdEstructura", Type.GetType("System.Int32"))
        dtGCPLN2.Columns.Add("Codigo", Type.GetType("System.String"))
        dtGCPLN2.Columns.Add("Descripcion", Type.GetType("System.String"))
        dsDGyCP.Tables.Add(dtGCPLN2)

        'COLUMNAS PARA EL DATATABLE DEL NIVEL 3 DEL CATALOGO GENERAL DE PRODUCTOS*************************************************
        dtGCPLN3.Columns.Add("IdEstructura", Type.GetType("System.Int32"))
        dtGCPLN3.Columns.Add("Codigo", Type.GetType("System.String"))
        dtGCPLN3.Columns.Add("Descripcion", Type.GetType("System.String"))
        dsDGyCP.Tables.Add(dtGCPLN3)

        'COLUMNAS PARA EL DATATABLE DEL NIVEL 4 DEL CATALOGO GENERAL DE PRODUCTOS*************************************************
        dtGCPLN4.Columns.Add("IdEstructura", Type.GetType("System.Int32"))
        dtGCPLN4.Columns.Add("Codigo", Type.GetType("System.String"))
        dtGCPLN4.Columns.Add("Descripcion", Type.GetType("System.String"))
        dsDGyCP.Tables.Add(dtGCPLN4)

        'COLUMNAS PARA EL DATATABLE DEL NIVEL 5 DEL CATALOGO GENERAL DE PRODUCTOS*************************************************
        dtGCPLN5.Columns.Add("IdEstructura", Type.GetType("System.Int32"))
        dtGCPLN5.Columns.Add("Codigo", Type.GetType("System.String"))
        dtGCPLN5.Columns.Add("Descripcion", Type.GetType("System.String"))
        dsDGyCP.Tables.Add(dtGCPLN5)

        'COLUMNAS PARA EL DATATABLE DEL NIVEL 6 DEL CATALOGO GENERAL DE PRODUCTOS*************************************************
        dtGCPLN6.Columns.Add("IdEstructura", Type.GetType("System.Int32"))
        dtGCPLN6.Columns.Add("Codigo", Type.GetType("System.String"))
        dtGCPLN6.Columns.Add("Descripcion", Type.GetType("System.String"))
        dsDGyCP.Tables.Add(dtGCPLN6)

        'COLUMNAS PARA EL DATATABLE DEL NIVEL DE ALMACEN - NAVE*************************************************
        dtAlmacenesNaves.Columns.Add("Almacen", Type.GetType("System.Int32"))
        ' Bay rows are keyed by Almacen and IdNave, both integers, with an Activo flag per bay.
        dtAlmacenesNaves.Columns.Add("IdNave", Type.GetType("System.Int32"))
        dtAlmacenesNaves.Columns.Add("Descripcion", Type.GetType("System.String"))
        dtAlmacenesNaves.Columns.Add("Ubicacion", Type.GetType("System.String"))
        dtAlmacenesNaves.Columns.Add("Activo", Type.GetType("System.Boolean"))
        dsDGyCP.Tables.Add(dtAlmacenesNaves)

        'COLUMNAS PARA EL DATATABLE DEL NIVEL DE ALMACEN - NAVE - ZONA*************************************************
        dtAlmacenesNavesZonas.Columns.Add("Almacen", Type.GetType("System.Int32"))
        dtAlmacenesNavesZonas.Columns.Add("IdNave", Type.GetType("System.Int32"))
        ' Zone rows add IdZona under the bay key.
        dtAlmacenesNavesZonas.Columns.Add("IdZona", Type.GetType("System.Int32"))
        dtAlmacenesNavesZonas.Columns.Add("Descripcion", Type.GetType("System.String"))
        dtAlmacenesNavesZonas.Columns.Add("Activo", Type.GetType("System.Boolean"))
        dsDGyCP.Tables.Add(dtAlmacenesNavesZonas)

        'COLUMNAS PARA EL DATATABLE DEL NIVEL DE ALMACEN - NAVE - ZONA - ANAQUEL*************************************************
        dtAlmacenesNavesZonasAnaqeles.Columns.Add("Almacen", Type.GetType("System.Int32"))
        dtAlmacenesNavesZonasAnaqeles.Columns.Add("IdNave", Type.GetType("System.Int32"))
        ' Shelf rows add IdAnaquel under the zone key, completing a four-part identifier.
        dtAlmacenesNavesZonasAnaqeles.Columns.Add("IdZona", Type.GetType("System.Int32"))
        dtAlmacenesNavesZonasAnaqeles.Columns.Add("IdAnaquel", Type.GetType("System.Int32"))
        dtAlmacenesNavesZonasAnaqeles.Columns.Add("Descripcion", Type.GetType("System.String"))
        ' The stock limits and the physical dimensions that follow are all Decimal, so each of
        ' those attributes must hold numeric text.
        dtAlmacenesNavesZonasAnaqeles.Columns.Add("StockMinimo", Type.GetType("System.Decimal"))
        dtAlmacenesNavesZonasAnaqeles.Columns.Add("StockMaximo", Type.GetType("System.Decimal"))
        dtAlmacenesNavesZonasAnaqeles.Columns.Add("TipoDeContenido", Type.GetType("System.String"))
        dtAlmacenesNavesZonasAnaqeles.Columns.Add("Alto", Type.GetType("System.Decimal"))
        dtAlmacenesNavesZonasAnaqeles.Columns.Add("Ancho", Type.GetType("System.Decimal"))
        dtAlmacenesNavesZonasAnaqeles.Columns.Add("Largo", Type.GetType("System.Decimal"))
        ' Volumen and Capacidad are stored as read from the file. This method does not compute
        ' Volumen from Alto, Ancho and Largo.
        dtAlmacenesNavesZonasAnaqeles.Columns.Add("Volumen", Type.GetType("System.Decimal"))
        dtAlmacenesNavesZonasAnaqeles.Columns.Add("Capacidad", Type.GetType("System.Decimal"))
        dtAlmacenesNavesZonasAnaqeles.Columns.Add("Peso", Type.GetType("System.Decimal"))
        dtAlmacenesNavesZonasAnaqeles.Columns.Add("Activo", Type.GetType("System.Boolean"))
        dsDGyCP.Tables.Add(dtAlmacenesNavesZonasAnaqeles)

        'creating instance for 
        'the XmlTextReader class to read XML.
        Dim reader As Xml.XmlTextReader = Nothing
        ' One reader variable is reused for every file, and each Try assigns a new reader for the
        ' next key.
        Try
            ' Files are looked up in the folder of the executable under the key plus ".xml", here
            ' "TdeRSAT.xml".
            reader = New Xml.XmlTextReader(Path.Combine(Application.StartupPath, "TdeRSAT.xml"))
            ' Read visits every node of the document in order, and the loop ends when the reader
            ' reaches the end of the file.
            While reader.Read()
                Select Case reader.NodeType
                    ' Only element nodes produce rows. Every element is tried whatever its name,
                    ' so even a root element that happens to have attributes would become a row.
                    Case Xml.XmlNodeType.Element
                        ' The row is created from the table, so it has the table's schema. It is
                        ' not part of the table until Rows.Add below, and a row that is never
                        ' added is simply discarded.
                        Dim drTdeRSAT As DataRow = dtTipoDeRelacionSAT.NewRow
                        ' Elements with no attributes, such as a bare root element, add nothing.
                        If reader.HasAttributes Then
                            ' MoveToNextAttribute steps through the current element's attributes
                            ' one by one and returns False after the last. The next Read then
                            ' moves on past the element.
                            While reader.MoveToNextAttribute()
                                ' Attribute names are matched exactly and case-sensitively. Other
                                ' attributes are ignored, and columns with no attribute stay
                                ' DBNull. For example, an element r with TipoDeRelacion "X1" and
                                ' Descripcion "Y" yields a row with those two strings and null
                                ' dates.
                                Select Case reader.Name
                                    Case "TipoDeRelacion"
                                        drTdeRSAT.Item("TipoDeRelacion") = reader.Value
                                    Case "Descripcion"
                                        drTdeRSAT.Item("Descripcion") = reader.Value
                                    Case "InicioVigencia"
                                        ' IsDate screens the text first. A value that is not a
                                        ' recognizable date therefore leaves the cell DBNull
                                        ' instead of raising an exception in the DateTime column.
                                        If IsDate(reader.Value) Then drTdeRSAT.Item("InicioVigencia") = reader.Value
                                    Case "FinVigencia"
                                        If IsDate(reader.Value) Then drTdeRSAT.Item("FinVigencia") = reader.Value
                                End Select
                            End While
                            ' The row is added only after all its attributes are copied. Because
                            ' the table has no key, repeated elements give repeated rows.
                            dtTipoDeRelacionSAT.Rows.Add(drTdeRSAT)
                        End If

                    ' Text content inside elements is not used, since all the data travels in
                    ' attributes.
                    Case Xml.XmlNodeType.Text

                    ' Closing tags carry no data, so they are passed over.
                    Case Xml.XmlNodeType.EndElement
                End Select
            End While
            'closing the reader
            reader.Close()

        Catch ex As Exception

        End Try

        ' Same pattern as the previous file, and it runs even when the previous block ended in an
        ' exception.
        Try
            If reader IsNot Nothing Then reader.Close()
            reader = New Xml.XmlTextReader(Path.Combine(Application.StartupPath, "UsoCFDISAT.xml"))
            While reader.Read()
                Select Case reader.NodeType
                    Case Xml.XmlNodeType.Element
                        Dim drUCFDISAT As DataRow = dtUsoCFDISAT.NewRow
                        If reader.HasAttributes Then
                            While reader.MoveToNextAttribute()
                                Select Case reader.Name
                                    Case "UsoCFDI"
                                        drUCFDISAT.Item("UsoCFDI") = reader.Value
                                    Case "Descripcion"
                                        drUCFDISAT.Item("Descripcion") = reader.Value
                                    Case "PersonaFisica"
                                        ' PersonaFisica and PersonaMoral go into Boolean columns,
                                        ' so their attribute text must be a Boolean literal such
                                        ' as "true".
                                        drUCFDISAT.Item("PersonaFisica") = reader.Value
                                    Case "PersonaMoral"
                                        drUCFDISAT.Item("PersonaMoral") = reader.Value
                                    Case "InicioVigencia"
                                        ' The dates of the usage catalog are screened like those
                                        ' of every other catalog, so a bad date only blanks the
                                        ' cell.
                                        If IsDate(reader.Value) Then drUCFDISAT.Item("InicioVigencia") = reader.Value
                                    Case "FinVigencia"
                                        If IsDate(reader.Value) Then drUCFDISAT.Item("FinVigencia") = reader.Value
                                    Case "RegimenFiscalReceptor"
                                        drUCFDISAT.Item("RegimenFiscalReceptor") = reader.Value
                                    Case "Predeterminado"
                                        drUCFDISAT.Item("Predeterminado") = reader.Value
                                End Select
                            End While
                            ' Each element with attributes becomes one usage row, including
                            ' elements whose dates were absent or unparsable.
                            dtUsoCFDISAT.Rows.Add(drUCFDISAT)
                        End If

                    Case Xml.XmlNodeType.Text

                    Case Xml.XmlNodeType.EndElement
                End Select
            End While
            'closing the reader
            reader.Close()

        Catch ex As Exception

        End Try

        Try
            If reader IsNot Nothing Then reader.Close()
            reader = New Xml.XmlTextReader(Path.Combine(Application.StartupPath, "MdePSAT.xml"))
            While reader.Read()
                Select Case reader.NodeType
                    Case Xml.XmlNodeType.Element
                        ' This block has the same loop shape as the others; only the column set
                        ' differs for payment methods.
                        Dim drMdePSAT As DataRow = dtMetodoDePagoSAT.NewRow
                        If reader.HasAttributes Then
                            While reader.MoveToNextAttribute()
                                Select Case reader.Name
                                    Case "MetodoDePago"
                                        drMdePSAT.Item("MetodoDePago") = reader.Value
                                    Case "Descripcion"
                                        drMdePSAT.Item("Descripcion") = reader.Value
                                    Case "InicioVigencia"
                                        If IsDate(reader.Value) Then drMdePSAT.Item("InicioVigencia") = reader.Value
                                    Case "FinVigencia"
                                        If IsDate(reader.Value) Then drMdePSAT.Item("FinVigencia") = reader.Value
                                    Case "Predeterminado"
                                        drMdePSAT.Item("Predeterminado") = reader.Value
                                End Select
                            End While
                            dtMetodoDePagoSAT.Rows.Add(drMdePSAT)
                        End If

                    Case Xml.XmlNodeType.Text

                    Case Xml.XmlNodeType.EndElement
                End Select
            End While
            'closing the reader
            reader.Close()

        Catch ex As Exception

        End Try

        Try
            ' The payment form file has the longest attribute list among the SAT catalogs, with
            ' sixteen names.
            If reader IsNot Nothing Then reader.Close()
            reader = New Xml.XmlTextReader(Path.Combine(Application.StartupPath, "FdePSAT.xml"))
            While reader.Read()
                Select Case reader.NodeType
                    Case Xml.XmlNodeType.Element
                        Dim drFdePSAT As DataRow = dtFormaDePagoSAT.NewRow
                        If reader.HasAttributes Then
                            While reader.MoveToNextAttribute()
                                Select Case reader.Name
                                    Case "FormaDePago"
                                        drFdePSAT.Item("FormaDePago") = reader.Value
                                    Case "Descripcion"
                                        drFdePSAT.Item("Descripcion") = reader.Value
                                    Case "Bancarizado"
                                        ' Bancarizado text is converted to Int32 when it is
                                        ' stored; for instance "1" stores 1.
                                        drFdePSAT.Item("Bancarizado") = reader.Value
                                    Case "NumeroDeOperacion"
                                        drFdePSAT.Item("NumeroDeOperacion") = reader.Value
                                    Case "RFCEmisorCuentaOrdenante"
                                        drFdePSAT.Item("RFCEmisorCuentaOrdenante") = reader.Value
                                    Case "CuentaOrdenante"
                                        drFdePSAT.Item("CuentaOrdenante") = reader.Value
                                    Case "PatronCuentaOrdenante"
                                        drFdePSAT.Item("PatronCuentaOrdenante") = reader.Value
                                    Case "RFCEmisorCuentaBeneficiario"
                                        drFdePSAT.Item("RFCEmisorCuentaBeneficiario") = reader.Value
                                    Case "CuentaBeneficiario"
                                        drFdePSAT.Item("CuentaBeneficiario") = reader.Value
                                    Case "PatronCuentaBeneficiaria"
                                        drFdePSAT.Item("PatronCuentaBeneficiaria") = reader.Value
                                    Case "TipoCadenaPago"
                                        drFdePSAT.Item("TipoCadenaPago") = reader.Value
                                    Case "NombreBancoEmisorCuentaOrdenanteExtranjero"
                                        drFdePSAT.Item("NombreBancoEmisorCuentaOrdenanteExtranjero") = reader.Value
                                    Case "InicioVigencia"
                                        If IsDate(reader.Value) Then drFdePSAT.Item("InicioVigencia") = reader.Value
                                    Case "FinVigencia"
                                        If IsDate(reader.Value) Then drFdePSAT.Item("FinVigencia") = reader.Value
                                    Case "Seleccionable"
                                        drFdePSAT.Item("Seleccionable") = reader.Value
                                    Case "Terminacion"
                                        drFdePSAT.Item("Terminacion") = reader.Value
                                End Select
                            End While
                            ' A payment form row is added with whichever of its 16 columns the
                            ' element supplied; the rest stay DBNull.
                            dtFormaDePagoSAT.Rows.Add(drFdePSAT)
                        End If

                    Case Xml.XmlNodeType.Text

                    Case Xml.XmlNodeType.EndElement
                End Select
            End While
            'closing the reader
            reader.Close()

        Catch ex As Exception

        End Try

        Try
            If reader IsNot Nothing Then reader.Close()
            reader = New Xml.XmlTextReader(Path.Combine(Application.StartupPath, "UdeMSAT.xml"))
            While reader.Read()
                Select Case reader.NodeType
                    Case Xml.XmlNodeType.Element
                        ' Eight unit-of-measure attributes are recognized, and any other attribute
                        ' on the element is skipped.
                        Dim drUdeMSAT As DataRow = dtUnidadDeMedidaSAT.NewRow
                        If reader.HasAttributes Then
                            While reader.MoveToNextAttribute()
                                Select Case reader.Name
                                    Case "ClaveUnidad"
                                        drUdeMSAT.Item("ClaveUnidad") = reader.Value
                                    Case "Nombre"
                                        drUdeMSAT.Item("Nombre") = reader.Value
                                    Case "Descripcion"
                                        drUdeMSAT.Item("Descripcion") = reader.Value
                                    Case "Nota"
                                        drUdeMSAT.Item("Nota") = reader.Value
                                    Case "InicioVigencia"
                                        If IsDate(reader.Value) Then drUdeMSAT.Item("InicioVigencia") = reader.Value
                                    Case "FinVigencia"
                                        If IsDate(reader.Value) Then drUdeMSAT.Item("FinVigencia") = reader.Value
                                    Case "Simbolo"
                                        drUdeMSAT.Item("Simbolo") = reader.Value
                                    Case "Predeterminado"
                                        drUdeMSAT.Item("Predeterminado") = reader.Value
                                End Select
                            End While
                            dtUnidadDeMedidaSAT.Rows.Add(drUdeMSAT)
                        End If

                    Case Xml.XmlNodeType.Text

                    Case Xml.XmlNodeType.EndElement
                End Select
            End While
            'closing the reader
            reader.Close()

        Catch ex As Exception

        End Try

        Try
            If reader IsNot Nothing Then reader.Close()
            reader = New Xml.XmlTextReader(Path.Combine(Application.StartupPath, "BancosSAT.xml"))
            While reader.Read()
                Select Case reader.NodeType
                    Case Xml.XmlNodeType.Element
                        Dim drBancosSAT As DataRow = dtBancosSAT.NewRow
                        If reader.HasAttributes Then
                            ' Bank elements are matched on four attribute names, all of them
                            ' string columns.
                            While reader.MoveToNextAttribute()
                                Select Case reader.Name
                                    Case "Banco"
                                        drBancosSAT.Item("Banco") = reader.Value
                                    Case "Descripcion"
                                        drBancosSAT.Item("Descripcion") = reader.Value
                                    Case "RazonSocial"
                                        drBancosSAT.Item("RazonSocial") = reader.Value
                                    Case "RFC"
                                        drBancosSAT.Item("RFC") = reader.Value
                                End Select
                            End While
                            dtBancosSAT.Rows.Add(drBancosSAT)
                        End If

                    Case Xml.XmlNodeType.Text

                    Case Xml.XmlNodeType.EndElement
                End Select
            End While
            'closing the reader
            reader.Close()

        Catch ex As Exception

        End Try

        Try
            If reader IsNot Nothing Then reader.Close()
            reader = New Xml.XmlTextReader(Path.Combine(Application.StartupPath, "PaisesSAT.xml"))
            While reader.Read()
                Select Case reader.NodeType
                    Case Xml.XmlNodeType.Element
                        ' Country rows go through Boolean conversion for Predeterminado and
                        ' Visible.
                        Dim drPaisesSAT As DataRow = dtPaisesSAT.NewRow
                        If reader.HasAttributes Then
                            While reader.MoveToNextAttribute()
                                Select Case reader.Name
                                    Case "Pais"
                                        drPaisesSAT.Item("Pais") = reader.Value

                                    Case "Descripcion"
                                        drPaisesSAT.Item("Descripcion") = reader.Value
                                    Case "FormatoCodigoPostal"
                                        drPaisesSAT.Item("FormatoCodigoPostal") = reader.Value
                                    Case "FormatoRegistroIdTributaria"
                                        drPaisesSAT.Item("FormatoRegistroIdTributaria") = reader.Value
                                    Case "ValidacionRegistroIdTributaria"
                                        drPaisesSAT.Item("ValidacionRegistroIdTributaria") = reader.Value
                                    Case "Agrupaciones"
                                        drPaisesSAT.Item("Agrupaciones") = reader.Value
                                    Case "Predeterminado"
                                        drPaisesSAT.Item("Predeterminado") = reader.Value
                                    Case "Visible"
                                        drPaisesSAT.Item("Visible") = reader.Value
                                End Select
                            End While
                            dtPaisesSAT.Rows.Add(drPaisesSAT)
                        End If

                    Case Xml.XmlNodeType.Text

                    Case Xml.XmlNodeType.EndElement
                End Select
            End While
            'closing the reader
            reader.Close()

        Catch ex As Exception

        End Try

        Try
            If reader IsNot Nothing Then reader.Close()
            reader = New Xml.XmlTextReader(Path.Combine(Application.StartupPath, "EstadosSAT.xml"))
            While reader.Read()
                Select Case reader.NodeType
                    Case Xml.XmlNodeType.Element
                        ' State rows have their dates checked with IsDate, like the other
                        ' catalogs.
                        Dim drEstadosSAT As DataRow = dtEstadosSAT.NewRow
                        If reader.HasAttributes Then
                            While reader.MoveToNextAttribute()
                                Select Case reader.Name
                                    Case "Pais"
                                        drEstadosSAT.Item("Pais") = reader.Value

                                    Case "Estado"
                                        drEstadosSAT.Item("Estado") = reader.Value
                                    Case "Nombre"
                                        drEstadosSAT.Item("Nombre") = reader.Value
                                    Case "InicioVigencia"
                                        If IsDate(reader.Value) Then drEstadosSAT.Item("InicioVigencia") = reader.Value
                                    Case "FinVigencia"
                                        If IsDate(reader.Value) Then drEstadosSAT.Item("FinVigencia") = reader.Value
                                End Select
                            End While
                            dtEstadosSAT.Rows.Add(drEstadosSAT)
                        End If

                    Case Xml.XmlNodeType.Text

                    Case Xml.XmlNodeType.EndElement
                End Select
            End While
            'closing the reader
            reader.Close()

        Catch ex As Exception

        End Try

        Try
            If reader IsNot Nothing Then reader.Close()
            reader = New Xml.XmlTextReader(Path.Combine(Application.StartupPath, "MunicipiosSAT.xml"))
            While reader.Read()
                Select Case reader.NodeType
                    Case Xml.XmlNodeType.Element
                        ' Municipality rows are read after the states file, but nothing here
                        ' checks that the state exists.
                        Dim drMunicipiosSAT As DataRow = dtMunicipiosSAT.NewRow
                        If reader.HasAttributes Then
                            While reader.MoveToNextAttribute()
                                Select Case reader.Name
                                    Case "Pais"
                                        drMunicipiosSAT.Item("Pais") = reader.Value
                                    Case "Estado"
                                        drMunicipiosSAT.Item("Estado") = reader.Value
                                    Case "Municipio"
                                        drMunicipiosSAT.Item("Municipio") = reader.Value
                                    Case "Descripcion"
                                        drMunicipiosSAT.Item("Descripcion") = reader.Value
                                    Case "InicioVigencia"
                                        If IsDate(reader.Value) Then drMunicipiosSAT.Item("InicioVigencia") = reader.Value
                                    Case "FinVigencia"
                                        If IsDate(reader.Value) Then drMunicipiosSAT.Item("FinVigencia") = reader.Value
                                End Select
                            End While
                            dtMunicipiosSAT.Rows.Add(drMunicipiosSAT)
                        End If

                    Case Xml.XmlNodeType.Text

                    Case Xml.XmlNodeType.EndElement
                End Select
            End While
            'closing the reader
            reader.Close()

        Catch ex As Exception

        End Try

        Try
            ' The currency file is read into eleven typed columns, which is where a numeric
            ' conversion failure is most likely among the SAT catalogs.
            If reader IsNot Nothing Then reader.Close()
            reader = New Xml.XmlTextReader(Path.Combine(Application.StartupPath, "TdeMSAT.xml"))
            While reader.Read()
                Select Case reader.NodeType
                    Case Xml.XmlNodeType.Element
                        Dim drTDeMSAT As DataRow = dtTipoDeMonedaSAT.NewRow
                        If reader.HasAttributes Then
                            While reader.MoveToNextAttribute()
                                Select Case reader.Name
                                    Case "Moneda"
                                        drTDeMSAT.Item("Moneda") = reader.Value

                                    Case "Descripcion"
                                        drTDeMSAT.Item("Descripcion") = reader.Value
                                    Case "Decimales"
                                        ' Decimales converts to Int32 and the exchange values to
                                        ' Decimal. Text that fails conversion stops this file at
                                        ' the current element, while rows added before it stay in
                                        ' the table.
                                        drTDeMSAT.Item("Decimales") = reader.Value
                                    Case "PorcentajeVariacion"
                                        drTDeMSAT.Item("PorcentajeVariacion") = reader.Value
                                    Case "InicioVigencia"
                                        If IsDate(reader.Value) Then drTDeMSAT.Item("InicioVigencia") = reader.Value
                                    Case "FinVigencia"
                                        If IsDate(reader.Value) Then drTDeMSAT.Item("FinVigencia") = reader.Value
                                    Case "ValorDeCompra"
                                        drTDeMSAT.Item("ValorDeCompra") = reader.Value
                                    Case "ValorDeVenta"
                                        drTDeMSAT.Item("ValorDeVenta") = reader.Value
                                    Case "ValorPromedio"
                                        drTDeMSAT.Item("ValorPromedio") = reader.Value
                                    Case "Predeterminado"
                                        drTDeMSAT.Item("Predeterminado") = reader.Value
                                    Case "Visible"
                                        drTDeMSAT.Item("Visible") = reader.Value
                                End Select
                            End While
                            dtTipoDeMonedaSAT.Rows.Add(drTDeMSAT)
                        End If

                    Case Xml.XmlNodeType.Text

                    Case Xml.XmlNodeType.EndElement
                End Select
            End While
            'closing the reader
            reader.Close()

        Catch ex As Exception

        End Try

        Try
            If reader IsNot Nothing Then reader.Close()
            reader = New Xml.XmlTextReader(Path.Combine(Application.StartupPath, "ImpRetSAT.xml"))
            While reader.Read()
                Select Case reader.NodeType
                    Case Xml.XmlNodeType.Element
                        ' Withheld-tax rows use the same attribute list as transferred taxes.
                        Dim drImpRetSAT As DataRow = dtImpuestoRetenidoSAT.NewRow
                        If reader.HasAttributes Then
                            While reader.MoveToNextAttribute()
                                Select Case reader.Name
                                    Case "Impuesto"
                                        drImpRetSAT.Item("Impuesto") = reader.Value
                                    Case "Porcentaje"
                                        ' Text "16" stores 16 in this Int32 column, but a
                                        ' fractional text cannot be stored.
                                        drImpRetSAT.Item("Porcentaje") = reader.Value

                                    Case "Descripcion"
                                        drImpRetSAT.Item("Descripcion") = reader.Value
                                    Case "RangoOFijo"
                                        drImpRetSAT.Item("RangoOFijo") = reader.Value

                                    Case "ValorMinimo"
                                        ' ValorMinimo and ValorMaximo are stored as Decimal
                                        ' without checking that the minimum is below the maximum.
                                        drImpRetSAT.Item("ValorMinimo") = reader.Value
                                    Case "ValorMaximo"
                                        drImpRetSAT.Item("ValorMaximo") = reader.Value
                                    Case "Factor"
                                        drImpRetSAT.Item("Factor") = reader.Value
                                    Case "LocalOFederal"
                                        drImpRetSAT.Item("LocalOFederal") = reader.Value
                                    Case "ObjetoImp"
                                        drImpRetSAT.Item("ObjetoImp") = reader.Value
                                    Case "RegimenQueAplica"
                                        drImpRetSAT.Item("RegimenQueAplica") = reader.Value
                                End Select
                            End While
                            dtImpuestoRetenidoSAT.Rows.Add(drImpRetSAT)
                        End If

                    Case Xml.XmlNodeType.Text

                    Case Xml.XmlNodeType.EndElement
                End Select
            End While
            'closing the reader
            reader.Close()

        Catch ex As Exception

        End Try

        Try
            If reader IsNot Nothing Then reader.Close()
            reader = New Xml.XmlTextReader(Path.Combine(Application.StartupPath, "ImpTraSAT.xml"))
            While reader.Read()
                Select Case reader.NodeType
                    Case Xml.XmlNodeType.Element
                        ' Transferred-tax rows are read with the same ten attribute names.
                        Dim drImpTraSAT As DataRow = dtImpuestoTrasladadoSAT.NewRow
                        If reader.HasAttributes Then
                            While reader.MoveToNextAttribute()
                                Select Case reader.Name
                                    Case "Impuesto"
                                        drImpTraSAT.Item("Impuesto") = reader.Value
                                    Case "Porcentaje"
                                        drImpTraSAT.Item("Porcentaje") = reader.Value

                                    Case "Descripcion"
                                        drImpTraSAT.Item("Descripcion") = reader.Value
                                    Case "RangoOFijo"
                                        drImpTraSAT.Item("RangoOFijo") = reader.Value

                                    Case "ValorMinimo"
                                        drImpTraSAT.Item("ValorMinimo") = reader.Value
                                    Case "ValorMaximo"
                                        drImpTraSAT.Item("ValorMaximo") = reader.Value
                                    Case "Factor"
                                        drImpTraSAT.Item("Factor") = reader.Value
                                    Case "LocalOFederal"
                                        drImpTraSAT.Item("LocalOFederal") = reader.Value
                                    Case "ObjetoImp"
                                        drImpTraSAT.Item("ObjetoImp") = reader.Value
                                    Case "RegimenQueAplica"
                                        drImpTraSAT.Item("RegimenQueAplica") = reader.Value
                                End Select
                            End While
                            dtImpuestoTrasladadoSAT.Rows.Add(drImpTraSAT)
                        End If

                    Case Xml.XmlNodeType.Text

                    Case Xml.XmlNodeType.EndElement
                End Select
            End While
            'closing the reader
            reader.Close()

        Catch ex As Exception

        End Try

        Try
            ' The product catalogs start here, each with a user column and a date screened by
            ' IsDate.
            If reader IsNot Nothing Then reader.Close()
            reader = New Xml.XmlTextReader(Path.Combine(Application.StartupPath, "PRE.xml"))
            While reader.Read()
                Select Case reader.NodeType
                    Case Xml.XmlNodeType.Element
                        ' Presentation rows convert their integer key and five flags when stored.
                        Dim drPRE As DataRow = dtPresentaciones.NewRow
                        If reader.HasAttributes Then
                            While reader.MoveToNextAttribute()
                                Select Case reader.Name
                                    Case "Presentacion"
                                        drPRE.Item("Presentacion") = reader.Value
                                    Case "Descripcion"
                                        drPRE.Item("Descripcion") = reader.Value
                                    Case "PermiteFracciones"
                                        drPRE.Item("PermiteFracciones") = reader.Value
                                    Case "PermitirCambiarCantidadDeProducto"
                                        drPRE.Item("PermitirCambiarCantidadDeProducto") = reader.Value
                                    Case "PermitirCambiarImporteDelProducto"
                                        drPRE.Item("PermitirCambiarImporteDelProducto") = reader.Value
                                    Case "PermitirCambiarDescripcionDelProducto"
                                        drPRE.Item("PermitirCambiarDescripcionDelProducto") = reader.Value
                                    Case "Predeterminado"
                                        drPRE.Item("Predeterminado") = reader.Value
                                    Case "Usuario"
                                        drPRE.Item("Usuario") = reader.Value
                                    Case "FechaDeActualizacion"
                                        ' An update date that is not a date leaves the cell DBNull
                                        ' while the rest of the row is kept.
                                        If IsDate(reader.Value) Then drPRE.Item("FechaDeActualizacion") = reader.Value
                                End Select
                            End While
                            dtPresentaciones.Rows.Add(drPRE)
                        End If

                    Case Xml.XmlNodeType.Text

                    Case Xml.XmlNodeType.EndElement
                End Select
            End While
            'closing the reader
            reader.Close()

        Catch ex As Exception

        End Try

        Try
            If reader IsNot Nothing Then reader.Close()
            reader = New Xml.XmlTextReader(Path.Combine(Application.StartupPath, "TDD.xml"))
            While reader.Read()
                Select Case reader.NodeType
                    Case Xml.XmlNodeType.Element
                        ' Document type rows have only FechaDeActualizacion screened with IsDate.
                        Dim drTDD As DataRow = dtTiposDocuemneto.NewRow
                        If reader.HasAttributes Then
                            While reader.MoveToNextAttribute()
                                Select Case reader.Name
                                    Case "TipoDeDocumento"
                                        drTDD.Item("TipoDeDocumento") = reader.Value
                                    Case "Descripcion"
                                        drTDD.Item("Descripcion") = reader.Value
                                    Case "MostrarEnCompras"
                                        drTDD.Item("MostrarEnCompras") = reader.Value
                                    Case "PermitirCapturaDirecta"
                                        drTDD.Item("PermitirCapturaDirecta") = reader.Value
                                    Case "Usuario"
                                        drTDD.Item("Usuario") = reader.Value
                                    Case "FechaDeActualizacion"
                                        If IsDate(reader.Value) Then drTDD.Item("FechaDeActualizacion") = reader.Value
                                End Select
                            End While
                            dtTiposDocuemneto.Rows.Add(drTDD)
                        End If

                    Case Xml.XmlNodeType.Text

                    Case Xml.XmlNodeType.EndElement
                End Select
            End While
            'closing the reader
            reader.Close()

        Catch ex As Exception

        End Try

        Try
            If reader IsNot Nothing Then reader.Close()
            reader = New Xml.XmlTextReader(Path.Combine(Application.StartupPath, "MAR.xml"))
            While reader.Read()
                Select Case reader.NodeType
                    Case Xml.XmlNodeType.Element
                        ' Brand rows need numeric text in their integer key.
                        Dim drMAR As DataRow = dtMarcas.NewRow
                        If reader.HasAttributes Then
                            While reader.MoveToNextAttribute()
                                Select Case reader.Name
                                    Case "Marca"
                                        drMAR.Item("Marca") = reader.Value
                                    Case "Descripcion"
                                        drMAR.Item("Descripcion") = reader.Value
                                    Case "Predeterminado"
                                        drMAR.Item("Predeterminado") = reader.Value
                                    Case "Usuario"
                                        drMAR.Item("Usuario") = reader.Value
                                    Case "FechaDeActualizacion"
                                        If IsDate(reader.Value) Then drMAR.Item("FechaDeActualizacion") = reader.Value
                                End Select
                            End While
                            dtMarcas.Rows.Add(drMAR)
                        End If

                    Case Xml.XmlNodeType.Text

                    Case Xml.XmlNodeType.EndElement
                End Select
            End While
            'closing the reader
            reader.Close()

        Catch ex As Exception

        End Try

        Try
            If reader IsNot Nothing Then reader.Close()
            reader = New Xml.XmlTextReader(Path.Combine(Application.StartupPath, "DEP.xml"))
            While reader.Read()
                Select Case reader.NodeType
                    Case Xml.XmlNodeType.Element
                        ' Department rows are read before families, but the family load does not
                        ' check that its department exists.
                        Dim drDEP As DataRow = dtDepartamentos.NewRow
                        If reader.HasAttributes Then
                            While reader.MoveToNextAttribute()
                                Select Case reader.Name
                                    Case "Departamento"
                                        drDEP.Item("Departamento") = reader.Value
                                    Case "Descripcion"
                                        drDEP.Item("Descripcion") = reader.Value
                                    Case "Observaciones"
                                        drDEP.Item("Observaciones") = reader.Value
                                    Case "Predeterminado"
                                        drDEP.Item("Predeterminado") = reader.Value
                                    Case "Usuario"
                                        drDEP.Item("Usuario") = reader.Value
                                    Case "FechaDeActualizacion"
                                        If IsDate(reader.Value) Then drDEP.Item("FechaDeActualizacion") = reader.Value
                                End Select
                            End While
                            dtDepartamentos.Rows.Add(drDEP)
                        End If

                    Case Xml.XmlNodeType.Text

                    Case Xml.XmlNodeType.EndElement
                End Select
            End While
            'closing the reader
            reader.Close()

        Catch ex As Exception

        End Try

        Try
            If reader IsNot Nothing Then reader.Close()
            reader = New Xml.XmlTextReader(Path.Combine(Application.StartupPath, "FAM.xml"))
            While reader.Read()
                Select Case reader.NodeType
                    Case Xml.XmlNodeType.Element
                        ' Each family row takes its Departamento and Familia numbers from the
                        ' element, so both must be in the file for the row to be identifiable.
                        Dim drFAM As DataRow = dtFamilias.NewRow
                        If reader.HasAttributes Then
                            While reader.MoveToNextAttribute()
                                Select Case reader.Name
                                    Case "Departamento"
                                        drFAM.Item("Departamento") = reader.Value
                                    Case "Familia"
                                        drFAM.Item("Familia") = reader.Value
                                    Case "Descripcion"
                                        drFAM.Item("Descripcion") = reader.Value
                                    Case "Observaciones"
                                        drFAM.Item("Observaciones") = reader.Value
                                    Case "Usuario"
                                        drFAM.Item("Usuario") = reader.Value
                                    Case "FechaDeActualizacion"
                                        If IsDate(reader.Value) Then drFAM.Item("FechaDeActualizacion") = reader.Value
                                End Select
                            End While
                            dtFamilias.Rows.Add(drFAM)
                        End If

                    Case Xml.XmlNodeType.Text

                    Case Xml.XmlNodeType.EndElement
                End Select
            End While
            'closing the reader
            reader.Close()

        Catch ex As Exception

        End Try

        Try
            If reader IsNot Nothing Then reader.Close()
            reader = New Xml.XmlTextReader(Path.Combine(Application.StartupPath, "COL.xml"))
            While reader.Read()
                Select Case reader.NodeType
                    Case Xml.XmlNodeType.Element
                        ' Color rows follow the same pattern, with five attributes recognized.
                        Dim drCOL As DataRow = dtColores.NewRow
                        If reader.HasAttributes Then
                            While reader.MoveToNextAttribute()
                                Select Case reader.Name
                                    Case "Color"
                                        drCOL.Item("Color") = reader.Value
                                    Case "Descripcion"
                                        drCOL.Item("Descripcion") = reader.Value
                                    Case "ColorAbreviado"
                                        drCOL.Item("ColorAbreviado") = reader.Value
                                    Case "Usuario"
                                        drCOL.Item("Usuario") = reader.Value
                                    Case "FechaDeActualizacion"
                                        If IsDate(reader.Value) Then drCOL.Item("FechaDeActualizacion") = reader.Value
                                End Select
                            End While
                            dtColores.Rows.Add(drCOL)
                        End If

                    Case Xml.XmlNodeType.Text

                    Case Xml.XmlNodeType.EndElement
                End Select
            End While
            'closing the reader
            reader.Close()

        Catch ex As Exception

        End Try

        Try
            If reader IsNot Nothing Then reader.Close()
            reader = New Xml.XmlTextReader(Path.Combine(Application.StartupPath, "TAL.xml"))
            While reader.Read()
                Select Case reader.NodeType
                    Case Xml.XmlNodeType.Element
                        ' Size rows follow the same pattern, with five attributes recognized.
                        Dim drTAL As DataRow = dtTallas.NewRow
                        If reader.HasAttributes Then
                            While reader.MoveToNextAttribute()
                                Select Case reader.Name
                                    Case "Talla"
                                        drTAL.Item("Talla") = reader.Value
                                    Case "Descripcion"
                                        drTAL.Item("Descripcion") = reader.Value
                                    Case "MedidaAbreviada"
                                        drTAL.Item("MedidaAbreviada") = reader.Value
                                    Case "Usuario"
                                        drTAL.Item("Usuario") = reader.Value
                                    Case "FechaDeActualizacion"
                                        If IsDate(reader.Value) Then drTAL.Item("FechaDeActualizacion") = reader.Value
                                End Select
                            End While
                            dtTallas.Rows.Add(drTAL)
                        End If

                    Case Xml.XmlNodeType.Text

                    Case Xml.XmlNodeType.EndElement
                End Select
            End While
            'closing the reader
            reader.Close()

        Catch ex As Exception

        End Try

        Try
            ' The base price list file is read into eight columns of mixed types.
            If reader IsNot Nothing Then reader.Close()
            reader = New Xml.XmlTextReader(Path.Combine(Application.StartupPath, "LDPB.xml"))
            While reader.Read()
                Select Case reader.NodeType
                    Case Xml.XmlNodeType.Element
                        Dim drLDPB As DataRow = dtLdpBase.NewRow
                        If reader.HasAttributes Then
                            While reader.MoveToNextAttribute()
                                Select Case reader.Name
                                    Case "Lista"
                                        drLDPB.Item("Lista") = reader.Value
                                    Case "Porcentaje"
                                        ' Porcentaje is copied as text into its String column, so
                                        ' any text is accepted here.
                                        drLDPB.Item("Porcentaje") = reader.Value
                                    Case "MostrarComoOpcionDePrecio"
                                        drLDPB.Item("MostrarComoOpcionDePrecio") = reader.Value
                                    Case "CantidadDeProducto"
                                        ' CantidadDeProducto must be numeric text to be stored as
                                        ' Decimal.
                                        drLDPB.Item("CantidadDeProducto") = reader.Value
                                    Case "Descripcion"
                                        drLDPB.Item("Descripcion") = reader.Value
                                    Case "RequiereAutorizacion"
                                        drLDPB.Item("RequiereAutorizacion") = reader.Value
                                    Case "Usuario"
                                        drLDPB.Item("Usuario") = reader.Value
                                    Case "FechaDeActualizacion"
                                        If IsDate(reader.Value) Then drLDPB.Item("FechaDeActualizacion") = reader.Value
                                End Select
                            End While
                            dtLdpBase.Rows.Add(drLDPB)
                        End If

                    Case Xml.XmlNodeType.Text

                    Case Xml.XmlNodeType.EndElement
                End Select
            End While
            'closing the reader
            reader.Close()

        Catch ex As Exception

        End Try

        Try
            If reader IsNot Nothing Then reader.Close()
            reader = New Xml.XmlTextReader(Path.Combine(Application.StartupPath, "PDT.xml"))
            While reader.Read()
                Select Case reader.NodeType
                    Case Xml.XmlNodeType.Element
                        ' Time period rows convert EquivalenciaEnDias to Int32.
                        Dim drPDT As DataRow = dtPeridosDeTiempo.NewRow
                        If reader.HasAttributes Then
                            While reader.MoveToNextAttribute()
                                Select Case reader.Name
                                    Case "Periodo"
                                        drPDT.Item("Periodo") = reader.Value
                                    Case "Descripcion"
                                        drPDT.Item("Descripcion") = reader.Value
                                    Case "EquivalenciaEnDias"
                                        drPDT.Item("EquivalenciaEnDias") = reader.Value
                                    Case "Usuario"
                                        drPDT.Item("Usuario") = reader.Value
                                    Case "FechaDeActualizacion"
                                        If IsDate(reader.Value) Then drPDT.Item("FechaDeActualizacion") = reader.Value
                                End Select
                            End While
                            dtPeridosDeTiempo.Rows.Add(drPDT)
                        End If

                    Case Xml.XmlNodeType.Text

                    Case Xml.XmlNodeType.EndElement
                End Select
            End While
            'closing the reader
            reader.Close()

        Catch ex As Exception

        End Try

        Try
            ' The three normalized catalogs come next; their rows hold only strings, so a row can
            ' be lost only to an XML or file error.
            If reader IsNot Nothing Then reader.Close()
            reader = New Xml.XmlTextReader(Path.Combine(Application.StartupPath, "ExportacionSAT.xml"))
            While reader.Read()
                Select Case reader.NodeType
                    Case Xml.XmlNodeType.Element
                        Dim drExportacion As DataRow = dtExportacion.NewRow
                        If reader.HasAttributes Then
                            While reader.MoveToNextAttribute()
                                Select Case reader.Name
                                    Case "Exportacion"
                                        drExportacion.Item("Exportacion") = reader.Value
                                    Case "Descripcion"
                                        drExportacion.Item("Descripcion") = reader.Value
                                End Select
                            End While
                            dtExportacion.Rows.Add(drExportacion)
                        End If

                    Case Xml.XmlNodeType.Text

                    Case Xml.XmlNodeType.EndElement
                End Select
            End While
            'closing the reader
            reader.Close()

        Catch ex As Exception

        End Try

        Try
            If reader IsNot Nothing Then reader.Close()
            reader = New Xml.XmlTextReader(Path.Combine(Application.StartupPath, "PeriodicidadSAT.xml"))
            While reader.Read()
                Select Case reader.NodeType
                    Case Xml.XmlNodeType.Element
                        ' Periodicity rows have a code and a description.
                        Dim drPeriodicidad As DataRow = dtPeriodicidad.NewRow
                        If reader.HasAttributes Then
                            While reader.MoveToNextAttribute()
                                Select Case reader.Name
                                    Case "Periodicidad"
                                        drPeriodicidad.Item("Periodicidad") = reader.Value
                                    Case "Descripcion"
                                        drPeriodicidad.Item("Descripcion") = reader.Value
                                End Select
                            End While
                            dtPeriodicidad.Rows.Add(drPeriodicidad)
                        End If

                    Case Xml.XmlNodeType.Text

                    Case Xml.XmlNodeType.EndElement
                End Select
            End While
            'closing the reader
            reader.Close()

        Catch ex As Exception

        End Try

        Try
            If reader IsNot Nothing Then reader.Close()
            reader = New Xml.XmlTextReader(Path.Combine(Application.StartupPath, "MesesSAT.xml"))
            While reader.Read()
                Select Case reader.NodeType
                    Case Xml.XmlNodeType.Element
                        ' Month rows have a code and a description.
                        Dim drMeses As DataRow = dtMeses.NewRow
                        If reader.HasAttributes Then
                            While reader.MoveToNextAttribute()
                                Select Case reader.Name
                                    Case "Meses"
                                        drMeses.Item("Meses") = reader.Value
                                    Case "Descripcion"
                                        drMeses.Item("Descripcion") = reader.Value
                                End Select
                            End While
                            dtMeses.Rows.Add(drMeses)
                        End If

                    Case Xml.XmlNodeType.Text

                    Case Xml.XmlNodeType.EndElement
                End Select
            End While
            'closing the reader
            reader.Close()

        Catch ex As Exception

        End Try

        Try
            ' The configurator file is read into 33 columns.
            If reader IsNot Nothing Then reader.Close()
            reader = New Xml.XmlTextReader(Path.Combine(Application.StartupPath, "ConfCPL.xml"))
            While reader.Read()
                Select Case reader.NodeType
                    Case Xml.XmlNodeType.Element
                        ' Each configurator element becomes one row of up to 33 cells. Each
                        ' level's settings come from attributes suffixed N1 to N6.
                        Dim drConfCPL As DataRow = dtConfCPL.NewRow
                        If reader.HasAttributes Then
                            While reader.MoveToNextAttribute()
                                Select Case reader.Name
                                    Case "Id"
                                        drConfCPL.Item("Id") = reader.Value
                                    Case "Uso"
                                        drConfCPL.Item("Uso") = reader.Value
                                    Case "TipoDeCaracteresN1"
                                        drConfCPL.Item("TipoDeCaracteresN1") = reader.Value
                                    Case "CantidadDeCaracteresN1"
                                        ' CantidadDeCaracteres values convert to Int32, so "3"
                                        ' stores 3 and non-numeric text stops this file.
                                        drConfCPL.Item("CantidadDeCaracteresN1") = reader.Value
                                    Case "DescripcionN1"
                                        drConfCPL.Item("DescripcionN1") = reader.Value
                                    Case "UsarTablaN1"
                                        drConfCPL.Item("UsarTablaN1") = reader.Value
                                    ' UltimoNivel values convert to Boolean, and levels the
                                    ' element leaves out stay DBNull.
                                    Case "UltimoNivelN2"
                                        drConfCPL.Item("UltimoNivelN2") = reader.Value
                                    Case "TipoDeCaracteresN2"
                                        drConfCPL.Item("TipoDeCaracteresN2") = reader.Value
                                    Case "CantidadDeCaracteresN2"
                                        drConfCPL.Item("CantidadDeCaracteresN2") = reader.Value
                                    Case "DescripcionN2"
                                        drConfCPL.Item("DescripcionN2") = reader.Value
                                    Case "UsarTablaN2"
                                        drConfCPL.Item("UsarTablaN2") = reader.Value
                                    Case "UltimoNivelN3"
                                        drConfCPL.Item("UltimoNivelN3") = reader.Value
                                    Case "TipoDeCaracteresN3"
                                        drConfCPL.Item("TipoDeCaracteresN3") = reader.Value
                                    Case "CantidadDeCaracteresN3"
                                        drConfCPL.Item("CantidadDeCaracteresN3") = reader.Value
                                    Case "DescripcionN3"
                                        drConfCPL.Item("DescripcionN3") = reader.Value
                                    Case "UsarTablaN3"
                                        drConfCPL.Item("UsarTablaN3") = reader.Value
                                    Case "UltimoNivelN4"
                                        drConfCPL.Item("UltimoNivelN4") = reader.Value
                                    Case "TipoDeCaracteresN4"
                                        drConfCPL.Item("TipoDeCaracteresN4") = reader.Value
                                    Case "CantidadDeCaracteresN4"
                                        drConfCPL.Item("CantidadDeCaracteresN4") = reader.Value
                                    Case "DescripcionN4"
                                        drConfCPL.Item("DescripcionN4") = reader.Value
                                    Case "UsarTablaN4"
                                        drConfCPL.Item("UsarTablaN4") = reader.Value
                                    Case "UltimoNivelN5"
                                        drConfCPL.Item("UltimoNivelN5") = reader.Value
                                    Case "TipoDeCaracteresN5"
                                        drConfCPL.Item("TipoDeCaracteresN5") = reader.Value
                                    Case "CantidadDeCaracteresN5"
                                        drConfCPL.Item("CantidadDeCaracteresN5") = reader.Value
                                    Case "DescripcionN5"
                                        drConfCPL.Item("DescripcionN5") = reader.Value
                                    Case "UsarTablaN5"
                                        drConfCPL.Item("UsarTablaN5") = reader.Value
                                    Case "UltimoNivelN6"
                                        drConfCPL.Item("UltimoNivelN6") = reader.Value
                                    Case "TipoDeCaracteresN6"
                                        drConfCPL.Item("TipoDeCaracteresN6") = reader.Value
                                    Case "CantidadDeCaracteresN6"
                                        drConfCPL.Item("CantidadDeCaracteresN6") = reader.Value
                                    Case "DescripcionN6"
                                        drConfCPL.Item("DescripcionN6") = reader.Value
                                    Case "UsarTablaN6"
                                        drConfCPL.Item("UsarTablaN6") = reader.Value
                                    Case "Usuario"
                                        drConfCPL.Item("Usuario") = reader.Value
                                    Case "FechaDeActualizacion"
                                        drConfCPL.Item("FechaDeActualizacion") = reader.Value
                                End Select
                            End While
                            ' The row is added once all of the element's attributes are copied.
                            dtConfCPL.Rows.Add(drConfCPL)
                        End If

                    Case Xml.XmlNodeType.Text

                    Case Xml.XmlNodeType.EndElement
                End Select
            End While
            'closing the reader
            reader.Close()

        Catch ex As Exception

        End Try

        Try
            If reader IsNot Nothing Then reader.Close()
            reader = New Xml.XmlTextReader(Path.Combine(Application.StartupPath, "GCPLN1.xml"))
            While reader.Read()
                Select Case reader.NodeType
                    Case Xml.XmlNodeType.Element
                        ' Level 1 rows convert IdEstructura to Int32.
                        Dim drGCPLN1 As DataRow = dtGCPLN1.NewRow
                        If reader.HasAttributes Then
                            While reader.MoveToNextAttribute()
                                Select Case reader.Name
                                    Case "IdEstructura"
                                        drGCPLN1.Item("IdEstructura") = reader.Value
                                    Case "Codigo"
                                        drGCPLN1.Item("Codigo") = reader.Value
                                    Case "Descripcion"
                                        drGCPLN1.Item("Descripcion") = reader.Value
                                End Select
                            End While
                            dtGCPLN1.Rows.Add(drGCPLN1)
                        End If

                    Case Xml.XmlNodeType.Text

                    Case Xml.XmlNodeType.EndElement
                End Select
            End While
            'closing the reader
            reader.Close()

        Catch ex As Exception

        End Try

        Try
            If reader IsNot Nothing Then reader.Close()
            reader = New Xml.XmlTextReader(Path.Combine(Application.StartupPath, "GCPLN2.xml"))
            While reader.Read()
                Select Case reader.NodeType
                    Case Xml.XmlNodeType.Element
                        ' Level 2 rows use the same three attributes as level 1.
                        Dim drGCPLN2 As DataRow = dtGCPLN2.NewRow
                        If reader.HasAttributes Then
                            While reader.MoveToNextAttribute()
                                Select Case reader.Name
                                    Case "IdEstructura"
                                        drGCPLN2.Item("IdEstructura") = reader.Value
                                    Case "Codigo"
                                        drGCPLN2.Item("Codigo") = reader.Value
                                    Case "Descripcion"
                                        drGCPLN2.Item("Descripcion") = reader.Value
                                End Select
                            End While
                            dtGCPLN2.Rows.Add(drGCPLN2)
                        End If

                    Case Xml.XmlNodeType.Text

                    Case Xml.XmlNodeType.EndElement
                End Select
            End While
            'closing the reader
            reader.Close()

        Catch ex As Exception

        End Try

        Try
            If reader IsNot Nothing Then reader.Close()
            reader = New Xml.XmlTextReader(Path.Combine(Application.StartupPath, "GCPLN3.xml"))
            While reader.Read()
                Select Case reader.NodeType
                    Case Xml.XmlNodeType.Element
                        Dim drGCPLN3 As DataRow = dtGCPLN3.NewRow
                        If reader.HasAttributes Then
                            While reader.MoveToNextAttribute()
                                Select Case reader.Name
                                    Case "IdEstructura"
                                        drGCPLN3.Item("IdEstructura") = reader.Value
                                    Case "Codigo"
                                        drGCPLN3.Item("Codigo") = reader.Value
                                    Case "Descripcion"
                                        drGCPLN3.Item("Descripcion") = reader.Value
                                End Select
                            End While
                            dtGCPLN3.Rows.Add(drGCPLN3)
                        End If

                    Case Xml.XmlNodeType.Text

                    Case Xml.XmlNodeType.EndElement
                End Select
            End While
            'closing the reader
            reader.Close()

        Catch ex As Exception

        End Try

        Try
            If reader IsNot Nothing Then reader.Close()
            reader = New Xml.XmlTextReader(Path.Combine(Application.StartupPath, "GCPLN4.xml"))
            While reader.Read()
                Select Case reader.NodeType
                    Case Xml.XmlNodeType.Element
                        ' Level 4 rows use the same three attributes.
                        Dim drGCPLN4 As DataRow = dtGCPLN4.NewRow
                        If reader.HasAttributes Then
                            While reader.MoveToNextAttribute()
                                Select Case reader.Name
                                    Case "IdEstructura"
                                        drGCPLN4.Item("IdEstructura") = reader.Value
                                    Case "Codigo"
                                        drGCPLN4.Item("Codigo") = reader.Value
                                    Case "Descripcion"
                                        drGCPLN4.Item("Descripcion") = reader.Value
                                End Select
                            End While
                            dtGCPLN4.Rows.Add(drGCPLN4)
                        End If

                    Case Xml.XmlNodeType.Text

                    Case Xml.XmlNodeType.EndElement
                End Select
            End While
            'closing the reader
            reader.Close()

        Catch ex As Exception

        End Try

        Try
            If reader IsNot Nothing Then reader.Close()
            reader = New Xml.XmlTextReader(Path.Combine(Application.StartupPath, "GCPLN5.xml"))
            While reader.Read()
                Select Case reader.NodeType
                    Case Xml.XmlNodeType.Element
                        Dim drGCPLN5 As DataRow = dtGCPLN5.NewRow
                        If reader.HasAttributes Then
                            While reader.MoveToNextAttribute()
                                Select Case reader.Name
                                    Case "IdEstructura"
                                        drGCPLN5.Item("IdEstructura") = reader.Value
                                    Case "Codigo"
                                        drGCPLN5.Item("Codigo") = reader.Value
                                    Case "Descripcion"
                                        drGCPLN5.Item("Descripcion") = reader.Value
                                End Select
                            End While
                            dtGCPLN5.Rows.Add(drGCPLN5)
                        End If

                    Case Xml.XmlNodeType.Text

                    Case Xml.XmlNodeType.EndElement
                End Select
            End While
            'closing the reader
            reader.Close()

        Catch ex As Exception

        End Try

        Try
            If reader IsNot Nothing Then reader.Close()
            reader = New Xml.XmlTextReader(Path.Combine(Application.StartupPath, "GCPLN6.xml"))
            While reader.Read()
                Select Case reader.NodeType
                    Case Xml.XmlNodeType.Element
                        ' Level 6 is the last structure level, with the same three attributes.
                        Dim drGCPLN6 As DataRow = dtGCPLN6.NewRow
                        If reader.HasAttributes Then
                            While reader.MoveToNextAttribute()
                                Select Case reader.Name
                                    Case "IdEstructura"
                                        drGCPLN6.Item("IdEstructura") = reader.Value
                                    Case "Codigo"
                                        drGCPLN6.Item("Codigo") = reader.Value
                                    Case "Descripcion"
                                        drGCPLN6.Item("Descripcion") = reader.Value
                                End Select
                            End While
                            dtGCPLN6.Rows.Add(drGCPLN6)
                        End If

                    Case Xml.XmlNodeType.Text

                    Case Xml.XmlNodeType.EndElement
                End Select
            End While
            'closing the reader
            reader.Close()

        Catch ex As Exception

        End Try

        Try
            ' The warehouse layout is read from bays down to shelves.
            If reader IsNot Nothing Then reader.Close()
            reader = New Xml.XmlTextReader(Path.Combine(Application.StartupPath, "NAV.xml"))
            While reader.Read()
                Select Case reader.NodeType
                    Case Xml.XmlNodeType.Element
                        ' Bay rows convert Activo to Boolean.
                        Dim drNAV As DataRow = dtAlmacenesNaves.NewRow
                        If reader.HasAttributes Then
                            While reader.MoveToNextAttribute()
                                Select Case reader.Name
                                    Case "Almacen"
                                        drNAV.Item("Almacen") = reader.Value
                                    Case "IdNave"
                                        drNAV.Item("IdNave") = reader.Value
                                    Case "Descripcion"
                                        drNAV.Item("Descripcion") = reader.Value
                                    Case "Ubicacion"
                                        drNAV.Item("Ubicacion") = reader.Value
                                    Case "Activo"
                                        drNAV.Item("Activo") = reader.Value
                                End Select
                            End While
                            dtAlmacenesNaves.Rows.Add(drNAV)
                        End If

                    Case Xml.XmlNodeType.Text

                    Case Xml.XmlNodeType.EndElement
                End Select
            End While
            'closing the reader
            reader.Close()

        Catch ex As Exception

        End Try

        Try
            If reader IsNot Nothing Then reader.Close()
            reader = New Xml.XmlTextReader(Path.Combine(Application.StartupPath, "ZNA.xml"))
            While reader.Read()
                Select Case reader.NodeType
                    Case Xml.XmlNodeType.Element
                        ' Zone rows carry the bay key plus IdZona.
                        Dim drZNA As DataRow = dtAlmacenesNavesZonas.NewRow
                        If reader.HasAttributes Then
                            While reader.MoveToNextAttribute()
                                Select Case reader.Name
                                    Case "Almacen"
                                        drZNA.Item("Almacen") = reader.Value
                                    Case "IdNave"
                                        drZNA.Item("IdNave") = reader.Value
                                    Case "IdZona"
                                        drZNA.Item("IdZona") = reader.Value
                                    Case "Descripcion"
                                        drZNA.Item("Descripcion") = reader.Value
                                    Case "Activo"
                                        drZNA.Item("Activo") = reader.Value
                                End Select
                            End While
                            dtAlmacenesNavesZonas.Rows.Add(drZNA)
                        End If

                    Case Xml.XmlNodeType.Text

                    Case Xml.XmlNodeType.EndElement
                End Select
            End While
            'closing the reader
            reader.Close()

        Catch ex As Exception

        End Try

        Try
            If reader IsNot Nothing Then reader.Close()
            reader = New Xml.XmlTextReader(Path.Combine(Application.StartupPath, "ANA.xml"))
            While reader.Read()
                Select Case reader.NodeType
                    Case Xml.XmlNodeType.Element
                        ' Shelf rows have the largest attribute list in this method, fifteen
                        ' names.
                        Dim drANA As DataRow = dtAlmacenesNavesZonasAnaqeles.NewRow
                        If reader.HasAttributes Then
                            While reader.MoveToNextAttribute()
                                Select Case reader.Name
                                    Case "Almacen"
                                        drANA.Item("Almacen") = reader.Value
                                    Case "IdNave"
                                        drANA.Item("IdNave") = reader.Value
                                    Case "IdZona"
                                        drANA.Item("IdZona") = reader.Value
                                    Case "IdAnaquel"
                                        drANA.Item("IdAnaquel") = reader.Value
                                    Case "Descripcion"
                                        drANA.Item("Descripcion") = reader.Value
                                    Case "StockMinimo"
                                        ' Each numeric shelf attribute converts to Decimal. Text
                                        ' that is not a number stops the load of the remaining
                                        ' shelves in the file.
                                        drANA.Item("StockMinimo") = reader.Value
                                    Case "StockMaximo"
                                        drANA.Item("StockMaximo") = reader.Value
                                    Case "TipoDeContenido"
                                        drANA.Item("TipoDeContenido") = reader.Value
                                    Case "Alto"
                                        drANA.Item("Alto") = reader.Value
                                    Case "Ancho"
                                        drANA.Item("Ancho") = reader.Value
                                    Case "Largo"
                                        drANA.Item("Largo") = reader.Value
                                    Case "Volumen"
                                        drANA.Item("Volumen") = reader.Value
                                    Case "Capacidad"
                                        drANA.Item("Capacidad") = reader.Value
                                    Case "Peso"
                                        drANA.Item("Peso") = reader.Value
                                    Case "Activo"
                                        drANA.Item("Activo") = reader.Value
                                End Select
                            End While
                            ' This is the last table. When its block ends, the method returns with
                            ' every table in the DataSet filled from whatever files could be read.
                            dtAlmacenesNavesZonasAnaqeles.Rows.Add(drANA)
                        End If

                    Case Xml.XmlNodeType.Text

                    Case Xml.XmlNodeType.EndElement
                End Select
            End While
            'closing the reader
            reader.Close()

        Catch ex As Exception

        End Try
        If reader IsNot Nothing Then reader.Close()
    End Sub

End Module
