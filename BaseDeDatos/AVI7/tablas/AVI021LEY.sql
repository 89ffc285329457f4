-- Leyendas del ticket, encabezado (046 frmCatalogoGenerico AVI021LEY; 027 ucLeyendas, 042 clsMantLeyendas).
-- Sus renglones están en AVI021LEYD.
CREATE TABLE IF NOT EXISTS AVI021LEY (
    Leyenda                  INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    Descripcion              VARCHAR(60) NOT NULL,
    TipoDeImpresora          CHAR(1) NULL,
    AnchoDePapel             INT NULL,
    Usuario                  VARCHAR(30) NULL,
    `Fecha de actualizacion` DATETIME NULL
);
