-- Ofertas, encabezado (053 ucOfertas, ucOfertaPorcentual; 018 ucCalendarioDeOfertas): la sucursal, la
-- clasificación a la que se dirige, el tipo (1 = porcentaje) con sus valores y la vigencia.
CREATE TABLE IF NOT EXISTS OfertasE (
    IdOfertaE                INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    Descripcion              VARCHAR(250) NULL,
    Almacen                  INT NOT NULL,
    Departamento             INT NULL,
    Familia                  INT NULL,
    Marca                    INT NULL,
    TipoDeOferta             INT NOT NULL DEFAULT 0,
    Porcentaje               DECIMAL(18,6) NOT NULL DEFAULT 0,
    CantidadMaximaDePiezas   DECIMAL(18,3) NOT NULL DEFAULT 0,
    PiezasBase1              DECIMAL(18,3) NOT NULL DEFAULT 0,
    PiezasPromocion1         DECIMAL(18,3) NOT NULL DEFAULT 0,
    CantidadMaximaDeJuegos1  DECIMAL(18,3) NOT NULL DEFAULT 0,
    AplicaAlDeMenorPrecio1   BIT NOT NULL DEFAULT 0,
    PiezasBase2              DECIMAL(18,3) NOT NULL DEFAULT 0,
    PiezasPromocion2         DECIMAL(18,3) NOT NULL DEFAULT 0,
    CantidadMaximaDeJuegos2  DECIMAL(18,3) NOT NULL DEFAULT 0,
    AplicaAlDeMenorPrecio2   BIT NOT NULL DEFAULT 0,
    FechaIniciar             DATETIME NOT NULL,
    FechaTerminar            DATETIME NOT NULL,
    SoloEfectivo             BIT NOT NULL DEFAULT 0,
    Usuario                  VARCHAR(30) NULL,
    `Fecha de actualizacion` DATETIME NULL
);
