-- Mermas, encabezado (058 ucMerma, ucMermaMBC; 042 clsMantMermas): sucursal, fecha, tipo de merma (AVI018TDM),
-- descripción breve y motivo. Sus renglones están en AVI018MMAD.
CREATE TABLE IF NOT EXISTS AVI018MMA (
    IdMermaE                 INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    Almacen                  INT NOT NULL,
    Fecha                    DATETIME NOT NULL,
    TipoDeMerma              CHAR(2) NOT NULL,
    Descripcion              VARCHAR(250) NULL,
    Motivo                   TEXT NULL,
    Usuario                  VARCHAR(30) NULL,
    `Fecha de actualizacion` DATETIME NULL
);
