-- Membrete, leyenda e impresoras de las notas de crédito a clientes de cada almacén (065 ucMembreteYLeyenda
-- los graba por sp_ActualizarNDCXAlmacen; ucNotaDeCredito y LlamarRegistroPredeterminado los leen por
-- sp_ConfiguracionNDCXAlmacen).
CREATE TABLE IF NOT EXISTS ConfiguracionNDC (
    Almacen                  INT NOT NULL PRIMARY KEY,
    IdMembreteNDC            INT NULL,
    IdLeyendaNDC             INT NULL,
    ImpresoraTermicaTickets  VARCHAR(250) NULL,
    EspecificarAnchoITT      BOOLEAN NOT NULL DEFAULT 0,
    ITT48                    BOOLEAN NOT NULL DEFAULT 0,
    ITT58                    BOOLEAN NOT NULL DEFAULT 0,
    ITT80                    BOOLEAN NOT NULL DEFAULT 0,
    ITTMAC                   VARCHAR(30) NULL,
    ImpresoraMatrizTickets   VARCHAR(250) NULL,
    ImprimirEtiquetasIMT     BOOLEAN NOT NULL DEFAULT 0,
    EspecificarAnchoIMT      BOOLEAN NOT NULL DEFAULT 0,
    IMT48                    BOOLEAN NOT NULL DEFAULT 0,
    IMT58                    BOOLEAN NOT NULL DEFAULT 0,
    IMT80                    BOOLEAN NOT NULL DEFAULT 0,
    IMTMAC                   VARCHAR(30) NULL,
    ImpresoraDocumentos      VARCHAR(250) NULL,
    IDMAC                    VARCHAR(30) NULL,
    Usuario                  VARCHAR(30) NULL,
    FechaDeActualizacion     DATETIME NULL
);
