-- Cotizadores de cada almacén (092 ucCotizadores; 046 frmCatalogoGenerico2 lee la vista vw_AVI024COT).
CREATE TABLE IF NOT EXISTS AVI024COT (
    Almacen                  INT NOT NULL,
    Cotizador                INT NOT NULL,
    Descripcion              VARCHAR(60) NOT NULL,
    ImpresoraTickets1        VARCHAR(250) NULL,
    TipoDeImpresoraTT        VARCHAR(30) NULL,
    MembreteTT               INT NULL,
    LeyendaTT                INT NULL,
    ImpresoraTickets2        VARCHAR(250) NULL,
    TipoDeImpresoraMT        VARCHAR(30) NULL,
    ImprimirEtiquetasIMT     BIT NOT NULL DEFAULT 0,
    MembreteMT               INT NULL,
    LeyendaMT                INT NULL,
    ImpresoraDocumentos      VARCHAR(250) NULL,
    TipoDeImpresoraD         VARCHAR(30) NULL,
    MostrarCodigoDeProducto  BIT NOT NULL DEFAULT 0,
    FolioCotizacion          INT NOT NULL DEFAULT 0,
    UsarConsecutivoGeneral   BIT NOT NULL DEFAULT 0,
    Usuario                  VARCHAR(30) NULL,
    FechaDeActualizacion     DATETIME NULL,
    PRIMARY KEY (Almacen, Cotizador)
);
