-- Movimientos por inventario físico: lo que al aplicar un producto contado (AVI016INVD) se agrega o se resta
-- a un renglón de compra (AVI014COMD), con su motivo; suben o bajan su existencia (vw_ExistenciasPorCompraD,
-- vw_ExistenciasPorProductoPorAlmacen). 042 clsMantInventarios.GrabarMovimientoPorInventario; 085
-- ucAplicarInventario, ucMovimientos.
CREATE TABLE IF NOT EXISTS AVI016INVM (
    IdMovimiento     INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    IdInventarioE    INT NOT NULL,
    IdInventarioD    INT NOT NULL,
    IdCompraE        INT NOT NULL,
    IdCompraD        INT NOT NULL,
    Fecha            DATETIME NOT NULL,
    CantidadAgregada DECIMAL(18,3) NOT NULL DEFAULT 0,
    MotivoDeAgregar  VARCHAR(250) NULL,
    CantidadRestada  DECIMAL(18,3) NOT NULL DEFAULT 0,
    MotivoDeRestar   VARCHAR(250) NULL,
    Usuario          VARCHAR(30) NULL,
    KEY (IdInventarioE, IdInventarioD),
    KEY (IdCompraD)
);
