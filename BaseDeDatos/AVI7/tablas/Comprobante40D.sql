-- Conceptos de una factura CFDI 4.0, uno por renglón de la venta (Secuencia: su IdVentaD), como los
-- lleva el XML (059 clsFactura40.GenerarCFDI40, 042 teldeLin.clsMantCFDI40.GrabarDatosConcepto40).
CREATE TABLE IF NOT EXISTS Comprobante40D (
    IdFacturaE       INT NOT NULL,
    Secuencia        INT NOT NULL,
    ClaveProdServ    VARCHAR(8) NULL,
    NoIdentificacion VARCHAR(100) NULL,
    Cantidad         DECIMAL(18,6) NOT NULL,
    ClaveUnidad      VARCHAR(3) NULL,
    Unidad           VARCHAR(20) NULL,
    Descripcion      VARCHAR(1000) NULL,
    ValorUnitario    DECIMAL(18,6) NOT NULL,
    Importe          DECIMAL(18,6) NOT NULL,
    Descuento        DECIMAL(18,6) NOT NULL DEFAULT 0,
    ObjetoImp        VARCHAR(2) NULL,
    PRIMARY KEY (IdFacturaE, Secuencia)
);
