-- Catálogo de colores (046 frmCatalogoGenerico AVI039COL; 008 ucColores, 042 clsMantColores).
CREATE TABLE IF NOT EXISTS AVI039COL (
    Color                    INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    Descripcion              VARCHAR(60) NOT NULL,
    `Color abreviado`        VARCHAR(10) NULL,
    Usuario                  VARCHAR(30) NULL,
    `Fecha de actualizacion` DATETIME NULL
);
