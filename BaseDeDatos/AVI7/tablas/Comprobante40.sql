-- Facturas CFDI 4.0 emitidas (encabezado): la de una venta (IdAbonoE 0) o la de una parcialidad de
-- una venta a crédito, con su serie y folio, total, el UUID del timbre y los nombres y rutas de sus
-- archivos (059 clsFactura40, 044 ucCancelarFacturas, 127 clsLevantaPDFyXML). Una factura está
-- cancelada cuando guarda el acuse de su cancelación (NombreCXML RCancelacion…, como lo nombra 059).
-- 059 clsFactura40.GenerarCFDI40 graba además lo que lleva el XML: comprobante, emisor, receptor y
-- timbre (sp_RegrabarDatosComprobante40, …Emisor40, …Receptor40, …ComplementoTFD40).
CREATE TABLE IF NOT EXISTS Comprobante40 (
    IdFacturaE  INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    IdVentaE    INT NOT NULL,
    IdAbonoE    INT NOT NULL DEFAULT 0,
    Version     VARCHAR(5) NOT NULL DEFAULT '4.0',
    Serie       VARCHAR(25) NULL,
    Folio       INT NULL,
    Fecha       DATETIME NULL,
    Total       DECIMAL(18,2) NOT NULL DEFAULT 0,
    UUID        VARCHAR(36) NULL,
    NombrePDF   VARCHAR(255) NULL,
    ArchivoPDF  VARCHAR(255) NULL,
    NombreXML   VARCHAR(255) NULL,
    ArchivoXML  VARCHAR(255) NULL,
    NombreCPDF  VARCHAR(255) NULL,
    ArchivoCPDF VARCHAR(255) NULL,
    NombreCXML  VARCHAR(255) NULL,
    ArchivoCXML VARCHAR(255) NULL,
    TipoDeComprobante VARCHAR(1) NULL,
    Sello VARCHAR(1000) NULL, FormaPago VARCHAR(2) NULL, NoCertificado VARCHAR(20) NULL, Certificado TEXT NULL,
    CondicionesDePago VARCHAR(1000) NULL, SubTotal DECIMAL(18,6) NOT NULL DEFAULT 0, Descuento DECIMAL(18,6) NOT NULL DEFAULT 0,
    TipoCambio DECIMAL(18,6) NOT NULL DEFAULT 1, Moneda VARCHAR(3) NULL, ImporteEnLetra VARCHAR(500) NULL,
    Exportacion VARCHAR(2) NULL, MetodoPago VARCHAR(3) NULL, LugarExpedicion VARCHAR(5) NULL, Confirmacion VARCHAR(5) NULL,
    TotalImpuestosRetenidos DECIMAL(18,6) NOT NULL DEFAULT 0, TotalImpuestosTrasladados DECIMAL(18,6) NOT NULL DEFAULT 0,
    Emisor_numero INT NULL, Emisor_rfc VARCHAR(13) NULL, Emisor_nombre VARCHAR(300) NULL, Emisor_RegimenFiscal VARCHAR(3) NULL,
    Emisor_FacAtrAdquiriente VARCHAR(10) NULL,
    Receptor_numero INT NULL, Receptor_rfc VARCHAR(13) NULL, Receptor_nombre VARCHAR(300) NULL, Receptor_codigoPostal VARCHAR(5) NULL,
    Receptor_pais VARCHAR(3) NULL, Receptor_NumRegIdTrib VARCHAR(40) NULL, Receptor_RegimenFiscal VARCHAR(3) NULL, Receptor_UsoCFDI VARCHAR(4) NULL,
    TFD_version VARCHAR(5) NULL, FechaTimbrado VARCHAR(19) NULL, RfcProvCertif VARCHAR(13) NULL, Leyenda VARCHAR(150) NULL,
    SelloCFD VARCHAR(1000) NULL, NoCertificadoSAT VARCHAR(250) NULL, SelloSAT VARCHAR(1000) NULL, CodigoQR LONGBLOB NULL,
    CadenaOriginal TEXT NULL
);
