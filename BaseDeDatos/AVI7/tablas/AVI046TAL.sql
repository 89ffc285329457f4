-- Catálogo de tallas (046 frmCatalogoGenerico AVI046TAL; 041 ucTallas, 042 clsMantTallas).
CREATE TABLE IF NOT EXISTS AVI046TAL (
    Talla                    INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    Descripcion              VARCHAR(60) NOT NULL,
    `Medida abreviada`       VARCHAR(10) NULL,
    Usuario                  VARCHAR(30) NULL,
    `Fecha de actualizacion` DATETIME NULL
);
