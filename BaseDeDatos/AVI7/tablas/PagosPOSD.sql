-- Pagos de servicios en caja, renglones de PagosPOSE: cada producto o servicio pagado (042
-- clsMantProductosYServicios.RegrabarPOSDetalle; el reporte de pago de servicios, 014). Solo las columnas
-- que leen sus llamadores.
CREATE TABLE IF NOT EXISTS PagosPOSD (
    IdPOSD         INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    IdPOSE         INT NOT NULL,
    Codigo         VARCHAR(20) NOT NULL,
    Descripcion    VARCHAR(150) NOT NULL,
    Cantidad       DECIMAL(18,4) NOT NULL DEFAULT 1,
    PrecioUnitario DECIMAL(18,4) NOT NULL DEFAULT 0,
    PrecioFinalMN  DECIMAL(18,4) NOT NULL DEFAULT 0
);
