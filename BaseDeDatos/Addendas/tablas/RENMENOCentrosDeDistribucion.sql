-- Centros de distribución de la addenda Renmeno (tabla "CDD" de 082 ucMiveRa), con su sociedad SAP.
CREATE TABLE IF NOT EXISTS RENMENOCentrosDeDistribucion (
    ID                   VARCHAR(10)  NOT NULL PRIMARY KEY,
    CentroDeDistribucion VARCHAR(100) NOT NULL,
    SociedadSAP          VARCHAR(10)  NOT NULL
);
