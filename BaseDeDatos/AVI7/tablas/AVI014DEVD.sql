-- Devoluciones a proveedor, detalle: las piezas devueltas de cada renglón de la compra, a su costo y
-- porcentaje de descuento (042 clsMantCompras.GrabarDevolucionD, sp_GrabarDAPDetalle); restan de la
-- existencia (vw_ExistenciasPorCompraD, vw_ExistenciasPorProductoPorAlmacen).
CREATE TABLE IF NOT EXISTS AVI014DEVD (
    IdDevolucionD   INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    IdDevolucionE   INT NOT NULL,
    IdCompraEO      INT NOT NULL,
    IdCompraDO      INT NOT NULL,
    Cantidad        DECIMAL(18,6) NOT NULL DEFAULT 0,
    CostoMN         DECIMAL(18,6) NOT NULL DEFAULT 0,
    PorcentajeDescuentoMN DECIMAL(18,6) NOT NULL DEFAULT 0,
    KEY (IdDevolucionE),
    KEY (IdCompraDO)
);
