-- Notas de crédito de proveedores con saldo por aplicar (042
-- clsMantProveedores.NDCVigentesPorProveedor, que la captura de abonos consulta; 032
-- ucNDCProveedor y ucNotaDeCreditoP las capturan, listan, cambian y borran con
-- sp_GrabarNDCProveedor, sp_PaginarNDCProveedor, sp_DatosNDCProveedor, sp_RegrabarNDCProveedor y
-- sp_BorrarNDCProveedor); el PDF y el XML que se le adjuntan, sp_GrabarNDCProveedorPDF_XML.
CREATE TABLE IF NOT EXISTS AVI032NDP (
    IdNDCE              INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    NotaDeCredito       INT NOT NULL,
    FechaNDC            DATETIME NOT NULL,
    Proveedor           INT NOT NULL,
    Moneda              VARCHAR(3) NOT NULL,
    ImporteDevolucion   DECIMAL(18,6) NOT NULL,
    ImporteDevolucionMN DECIMAL(18,6) NOT NULL,
    Complemento_UUID    VARCHAR(40) NULL,
    Saldo               DECIMAL(18,6) NOT NULL,
    Descripcion         VARCHAR(250) NULL,
    TipoDeDocumento     VARCHAR(2) NULL,
    SFactura            VARCHAR(20) NULL,
    NFactura            VARCHAR(20) NULL,
    TipoCambio          DECIMAL(18,6) NOT NULL DEFAULT 1,
    IdCompraE           INT NULL,
    NombrePDF           VARCHAR(250) NULL,
    ArchivoPDF          LONGBLOB NULL,
    NombreXML           VARCHAR(250) NULL,
    ArchivoXML          LONGBLOB NULL,
    Usuario             VARCHAR(30) NULL,
    FechaActualizacion  DATETIME NULL
);
