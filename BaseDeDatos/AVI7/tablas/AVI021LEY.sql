-- Leyendas del ticket (046 frmCatalogoGenerico AVI021LEY; 027 ucLeyendas, 042 clsMantLeyendas).
CREATE TABLE IF NOT EXISTS AVI021LEY (
    Leyenda                  INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    Descripcion              VARCHAR(60) NOT NULL,
    TipoDeImpresora          VARCHAR(30) NULL,
    AnchoDePapel             INT NULL,
    Usuario                  VARCHAR(30) NULL,
    `Fecha de actualizacion` DATETIME NULL
);
