-- Niveles de escalafón, con la clave que el usuario escribe (026 ucNiveles/ucNivel, 062 ucPlaza;
-- 042 clsMantNiveles).
CREATE TABLE IF NOT EXISTS AVI080NIV (
    Nivel                    VARCHAR(10) NOT NULL PRIMARY KEY,
    Descripcion              VARCHAR(60) NOT NULL,
    Usuario                  VARCHAR(30) NULL,
    `Fecha de actualizacion` DATETIME NULL
);
