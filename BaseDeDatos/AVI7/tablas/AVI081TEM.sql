-- Tipos de empleado (035 ucTiposDeEmpleado, 062 ucPlaza; 042 clsMantTiposDeEmpleado).
CREATE TABLE IF NOT EXISTS AVI081TEM (
    TipoEmpleado             INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    Descripcion              VARCHAR(60) NOT NULL,
    Usuario                  VARCHAR(30) NULL,
    `Fecha de actualizacion` DATETIME NULL
);
