-- Proveedores (046 frmCatalogoGenerico AVI010PRV, las columnas que lista la rejilla).
CREATE TABLE IF NOT EXISTS AVI010PRV (
    Proveedor            INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    Nombre               VARCHAR(250) NOT NULL,
    RFC                  VARCHAR(13) NULL,
    RegimenFiscal        INT NULL,
    PersonaFisicaOMoral  CHAR(1) NULL,
    `Permite credito`    BIT NOT NULL DEFAULT 0,
    `Ultima compra`      DATETIME NULL,
    Calle                VARCHAR(100) NULL,
    NoExterior           VARCHAR(20) NULL,
    NoInterior           VARCHAR(20) NULL,
    Pais                 VARCHAR(3) NULL,
    Movil                VARCHAR(20) NULL,
    Telefono1            VARCHAR(20) NULL,
    Telefono2            VARCHAR(20) NULL,
    `Pagina Web`         VARCHAR(100) NULL,
    eMail1               VARCHAR(100) NULL,
    eMail2               VARCHAR(100) NULL
);
