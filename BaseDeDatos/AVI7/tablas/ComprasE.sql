-- Compras, encabezado: el documento del proveedor recibido en un almacén (057 las registra; los reportes de
-- compras, 124 y 088, las leen). Solo las columnas que leen sus llamadores.
CREATE TABLE IF NOT EXISTS ComprasE (
    IdCompraE       INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    Almacen         INT NOT NULL,
    Proveedor       INT NOT NULL,
    FechaDeCompra   DATETIME NOT NULL,
    TipoDeDocumento VARCHAR(2) NULL,
    Documento       VARCHAR(30) NULL,
    MetodoDePago    VARCHAR(3) NULL,
    FormaDePago     INT NULL,
    Usuario         VARCHAR(30) NULL
);
