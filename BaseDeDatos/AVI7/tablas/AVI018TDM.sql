-- Tipos de merma, con la clave de dos caracteres que teclea el usuario (046 frmCatalogoGenerico
-- AVI018TDM; 058 ucTipoDeMerma, 042 clsMantTiposDeMerma).
CREATE TABLE IF NOT EXISTS AVI018TDM (
    TipoDeMerma CHAR(2) NOT NULL PRIMARY KEY,
    Descripcion VARCHAR(60) NOT NULL
);
