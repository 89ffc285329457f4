-- Tipos de merma (046 frmCatalogoGenerico AVI018TDM; 058 ucTipoDeMerma, 042 clsMantTiposDeMerma).
CREATE TABLE IF NOT EXISTS AVI018TDM (
    TipoDeMerma              INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    Descripcion              VARCHAR(60) NOT NULL,
    Usuario                  VARCHAR(30) NULL,
    `Fecha de actualizacion` DATETIME NULL
);
