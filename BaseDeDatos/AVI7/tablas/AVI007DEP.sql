-- Catálogo de departamentos (046 frmCatalogoGenerico AVI007DEP y el primer nivel de
-- frmCatalogoGenerico1; 114 ucDepartamentos, 042 clsMantDepartamentos).
CREATE TABLE IF NOT EXISTS AVI007DEP (
    Departamento             INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    Descripcion              VARCHAR(60) NOT NULL,
    Observaciones            VARCHAR(250) NULL,
    Usuario                  VARCHAR(30) NULL,
    `Fecha de actualizacion` DATETIME NULL
);
