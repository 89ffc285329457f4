-- Mermas, renglones: las piezas de un renglón de compra (AVI014COMD) que se dan por perdidas; bajan su
-- existencia (vw_ExistenciasPorCompraD).
CREATE TABLE IF NOT EXISTS AVI018MMAD (
    IdMermaD                 INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    IdMermaE                 INT NOT NULL,
    IdCompraE                INT NOT NULL,
    IdCompraD                INT NOT NULL,
    Producto                 VARCHAR(30) NOT NULL,
    PiezasMerma              DECIMAL(18,4) NOT NULL,
    Usuario                  VARCHAR(30) NULL,
    `Fecha de actualizacion` DATETIME NULL
);
