-- Catálogo de marcas (046 frmCatalogoGenerico, tabla AVI013MAR; 113 ucMarcas, 042 clsMantMarcas).
CREATE TABLE IF NOT EXISTS AVI013MAR (
    Marca                    INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    Descripcion              VARCHAR(60) NOT NULL,
    Usuario                  VARCHAR(30) NULL,
    `Fecha de actualizacion` DATETIME NULL
);
