-- Grupos de usuarios (075 ucGrupos, 013 ucAutorizaGruposYUsuarios y frmGrupos; 042 clsMantGrupos).
CREATE TABLE IF NOT EXISTS AVI090GRU (
    Grupo                    INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    Descripcion              VARCHAR(60) NOT NULL,
    Usuario                  VARCHAR(30) NULL,
    `Fecha de actualizacion` DATETIME NULL
);
