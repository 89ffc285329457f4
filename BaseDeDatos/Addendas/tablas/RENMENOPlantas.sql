-- Plantas de entrega de la addenda Renmeno por sociedad SAP y localidad (082 ucMiveRa: "LXSS", "PXLYSS").
CREATE TABLE IF NOT EXISTS RENMENOPlantas (
    Secuencia    INT          NOT NULL AUTO_INCREMENT PRIMARY KEY,
    SociedadSAP  VARCHAR(10)  NOT NULL,
    Localidad    VARCHAR(100) NOT NULL,
    NombrePlanta VARCHAR(100) NOT NULL,
    Direccion    VARCHAR(250) NOT NULL DEFAULT '',
    EnlaceCXP    VARCHAR(100) NOT NULL DEFAULT '',
    Correo       VARCHAR(100) NOT NULL DEFAULT '',
    EnlaceCXP2   VARCHAR(100) NOT NULL DEFAULT '',
    Correo2      VARCHAR(100) NOT NULL DEFAULT ''
);
