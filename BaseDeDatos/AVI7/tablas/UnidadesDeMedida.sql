-- Catálogo de unidades de medida (043 ucUnidadesDeMedida, 042 clsMantUnidadesDeMedida).
CREATE TABLE IF NOT EXISTS UnidadesDeMedida (
    UnidadDeMedida           INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    Descripcion              VARCHAR(60) NOT NULL,
    Usuario                  VARCHAR(30) NULL,
    `Fecha de actualizacion` DATETIME NULL
);
