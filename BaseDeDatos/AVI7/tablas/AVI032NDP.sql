-- Notas de crédito de proveedores con saldo por aplicar (042
-- clsMantProveedores.NDCVigentesPorProveedor, que la captura de abonos consulta).
CREATE TABLE IF NOT EXISTS AVI032NDP (
    IdNDCE              INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    NotaDeCredito       INT NOT NULL,
    FechaNDC            DATETIME NOT NULL,
    Proveedor           INT NOT NULL,
    Moneda              VARCHAR(3) NOT NULL,
    ImporteDevolucion   DECIMAL(18,6) NOT NULL,
    ImporteDevolucionMN DECIMAL(18,6) NOT NULL,
    Complemento_UUID    VARCHAR(40) NULL,
    Saldo               DECIMAL(18,6) NOT NULL
);
