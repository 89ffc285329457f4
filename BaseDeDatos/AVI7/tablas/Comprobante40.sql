-- Facturas CFDI 4.0 emitidas (encabezado): la de una venta (IdAbonoE 0) o la de una parcialidad de
-- una venta a crédito, con su serie y folio, total, el UUID del timbre y los nombres y rutas de sus
-- archivos (059 clsFactura40, 044 ucCancelarFacturas, 127 clsLevantaPDFyXML). Una factura está
-- cancelada cuando guarda el acuse de su cancelación (NombreCXML RCancelacion…, como lo nombra 059).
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
    ArchivoCXML VARCHAR(255) NULL
);
