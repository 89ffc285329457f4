-- Familias de producto, bajo un departamento (046 frmCatalogoGenerico1 AVI008FAM; 098 ucFamilias).
CREATE TABLE IF NOT EXISTS AVI008FAM (
    Familia                  INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    Departamento             INT NOT NULL,
    Descripcion              VARCHAR(60) NOT NULL,
    Observaciones            VARCHAR(250) NULL,
    Usuario                  VARCHAR(30) NULL,
    `Fecha de actualizacion` DATETIME NULL
);
