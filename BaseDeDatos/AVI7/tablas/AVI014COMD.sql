-- Compras, detalle: cada producto comprado con sus datos, costo y ubicación (042
-- clsMantCompras.RegistrarCompraDetalle y ActualizarRegistroCompraDetalle; 004 ucProducto). Un
-- producto vive en las partidas de sus compras; el catálogo (vw_ComprasCompleto) muestra la última.
-- Importe es el que suman los reportes de compras (124, 088).
CREATE TABLE IF NOT EXISTS AVI014COMD (
    IdCompraD           INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    IdCompraE           INT NOT NULL,
    NoIdentificacion    VARCHAR(100) NULL,
    Producto            VARCHAR(30) NOT NULL,
    Descripcion         VARCHAR(250) NOT NULL DEFAULT '',
    ClaveProdServ       VARCHAR(8) NULL,
    ProductoPP          BIT NOT NULL DEFAULT 0,
    KitArmado           BIT NOT NULL DEFAULT 0,
    RequiereSP          BIT NOT NULL DEFAULT 0,
    CantidadSP          INT NOT NULL DEFAULT 0,
    Presentacion        INT NULL,
    Contenido           DECIMAL(18,6) NOT NULL DEFAULT 0,
    ClaveUnidad         VARCHAR(3) NULL,
    Marca               INT NULL,
    Departamento        INT NULL,
    Familia             INT NULL,
    Almacen             INT NULL,
    Nave                INT NULL,
    Zona                INT NULL,
    Anaquel             INT NULL,
    Moneda              VARCHAR(3) NOT NULL DEFAULT 'MXN',
    TipoCambio          DECIMAL(18,6) NOT NULL DEFAULT 1,
    Cantidad            DECIMAL(18,6) NOT NULL DEFAULT 0,
    Costo               DECIMAL(18,6) NOT NULL DEFAULT 0,
    Importe             DECIMAL(18,4) NOT NULL DEFAULT 0,
    PorcentajeDescuento DECIMAL(18,6) NOT NULL DEFAULT 0,
    CodigoAlterno       VARCHAR(50) NULL,
    Modelo              VARCHAR(50) NULL,
    Color               INT NULL,
    Talla               INT NULL,
    Alto                INT NOT NULL DEFAULT 0,
    Ancho               INT NOT NULL DEFAULT 0,
    Largo               INT NOT NULL DEFAULT 0,
    Volumen             DECIMAL(18,6) NOT NULL DEFAULT 0,
    ProductoSimilar1    VARCHAR(30) NULL,
    ProductoSimilar2    VARCHAR(30) NULL,
    ProductoSimilar3    VARCHAR(30) NULL,
    Usuario             VARCHAR(30) NULL,
    `Fecha de actualizacion` DATETIME NULL,
    Fotografia          LONGBLOB NULL,
    -- 104: la partida ya se subdividió (sp_MarcarSubdivisionProcesada).
    Procesado           BIT NOT NULL DEFAULT 0,
    -- The purchase line a transfer's (093 sp_GrabarTraspasoDetalle) or a conversion's (029, CR/CA) line
    -- takes its pieces from.
    IdCompraDO          INT NULL,
    KEY (Producto)
);
