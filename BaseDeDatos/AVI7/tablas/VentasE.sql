-- Ventas, encabezado (042 clsMantOpCaja.GrabarVenta: fecha, almacén, caja, usuario; el cliente y el pago
-- que leen los reportes de ventas). Solo las columnas que leen sus llamadores.
CREATE TABLE IF NOT EXISTS VentasE (
    IdVentaE     INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    FechaDeVenta DATETIME NOT NULL,
    Almacen      INT NOT NULL,
    Caja         INT NULL,
    Cliente      INT NULL,
    MetodoDePago VARCHAR(3) NULL,
    FormaDePago  INT NULL,
    Usuario      VARCHAR(30) NULL
);
