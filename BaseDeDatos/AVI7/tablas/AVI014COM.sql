-- Compras, encabezado (042 clsMantCompras.RegistrarCompraEncabezado); las cuentas por pagar (052)
-- toman de aquí proveedor, fechas y documentos. Solo las columnas que usan sus llamadores.
CREATE TABLE IF NOT EXISTS AVI014COM (
    IdCompraE       INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    Almacen         INT NOT NULL,
    Proveedor       INT NOT NULL,
    TipoDeDocumento VARCHAR(2) NULL,
    ViaXML          BIT NOT NULL DEFAULT 0,
    Fecha           DATETIME NOT NULL,
    SFactura        VARCHAR(25) NULL,
    NFactura        VARCHAR(40) NULL,
    Remision        VARCHAR(40) NULL,
    OrdenDeCompra   VARCHAR(40) NULL,
    FechaPedido     DATETIME NULL,
    FechaSurtido    DATETIME NULL,
    TotalPedido     DECIMAL(18,6) NOT NULL DEFAULT 0,
    TotalSurtido    DECIMAL(18,6) NOT NULL DEFAULT 0,
    FechaFactura    DATETIME NULL,
    MetodoDePago    VARCHAR(3) NOT NULL DEFAULT 'PPD',
    -- The purchase screens' own (057 ModificarCompra, MarcarCompraIngresada, ucCompras' list):
    -- C captured, I received into stock.
    Situacion       VARCHAR(1) NOT NULL DEFAULT 'C',
    PorcentajeDescuento DECIMAL(18,6) NOT NULL DEFAULT 0,
    Flete           DECIMAL(18,6) NOT NULL DEFAULT 0,
    Moneda          VARCHAR(3) NOT NULL DEFAULT 'MXN',
    TipoCambio      DECIMAL(18,6) NOT NULL DEFAULT 1,
    UUID            VARCHAR(36) NULL,
    FormaDePago     VARCHAR(2) NULL,
    Anticipo        DECIMAL(18,6) NOT NULL DEFAULT 0,
    TotalPagado     DECIMAL(18,6) NOT NULL DEFAULT 0,
    Plazo           INT NOT NULL DEFAULT 0,
    PeriodoDeTiempo INT NULL,
    APartirDe       DATETIME NULL,
    PorcentajeGUtilidad DECIMAL(18,6) NOT NULL DEFAULT 0,
    FechaIngreso    DATETIME NULL,
    UsuarioIngreso  VARCHAR(30) NULL,
    Usuario         VARCHAR(30) NULL,
    `Fecha de actualizacion` DATETIME NULL,
    -- A transfer's entry (TA) names the shipment (TR) it comes from (093 sp_GrabarTraspasoEncabezado);
    -- 029, conversiones: de un CR la compra de la que sale, de un CA su CR (sp_GrabarConversion*).
    IdCompraEO      INT NULL
);
