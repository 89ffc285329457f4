-- Autorizaciones de cada grupo a cada opción del menú (013 ucAutorizaGruposYUsuarios y frmGrupos;
-- 042 clsMantAutorizaciones, clsMantGrupos.CopiarAutorizaciones). Una opción sin renglón no está
-- autorizada.
CREATE TABLE IF NOT EXISTS AVI092AUT (
    Grupo                    INT NOT NULL,
    Opcion                   INT NOT NULL,
    Autorizado               TINYINT(1) NOT NULL DEFAULT 0,
    PRIMARY KEY (Grupo, Opcion)
);
