-- Membretes del ticket, encabezado (046 frmCatalogoGenerico AVI020MEM; 099 ucMembretes, 042 clsMantMembretes).
-- Sus renglones están en AVI020MEMD.
CREATE TABLE IF NOT EXISTS AVI020MEM (
    Membrete                 INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    Descripcion              VARCHAR(60) NOT NULL,
    TipoDeImpresora          CHAR(1) NULL,
    AnchoDePapel             INT NULL,
    Usuario                  VARCHAR(30) NULL,
    `Fecha de actualizacion` DATETIME NULL
);
