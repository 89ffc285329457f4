-- Plazas de cada almacén (062 ucPlazas/ucPlaza, 063 ucEmpleado; 042 clsMantPlazas).
CREATE TABLE IF NOT EXISTS AVI084PLA (
    Plaza                    INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    Almacen                  INT NOT NULL,
    Descripcion              VARCHAR(60) NOT NULL,
    Grupo                    INT NOT NULL,
    TipoEmpleado             INT NOT NULL,
    Nivel                    VARCHAR(10) NULL,
    Codigo                   VARCHAR(20) NULL,
    Sueldo                   DECIMAL(18,2) NOT NULL DEFAULT 0,
    PorcentajeComision       DECIMAL(9,2) NOT NULL DEFAULT 0,
    FechaCreacion            DATETIME NULL,
    Horario                  INT NULL,
    Usuario                  VARCHAR(30) NULL,
    `Fecha de actualizacion` DATETIME NULL
);
