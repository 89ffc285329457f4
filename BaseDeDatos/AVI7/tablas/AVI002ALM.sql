-- Almacenes (sucursales): los datos de la sucursal que encabezan los reportes (sp_EncabezadoDeReportes) y su
-- logotipo en el ticket (sp_TicketLogotipo); 042 clsMantAlmacenes.RegrabarAlmacenParte1 los graba. Solo las
-- columnas que leen sus llamadores; 046 frmLogin toma su moneda nacional (sp_DatosAlmacen).
CREATE TABLE IF NOT EXISTS AVI002ALM (
    Almacen      INT NOT NULL PRIMARY KEY,
    Logotipo     LONGBLOB NULL,
    Nombre       VARCHAR(250) NOT NULL,
    RFC          VARCHAR(13) NULL,
    Calle        VARCHAR(250) NULL,
    noExterior   VARCHAR(50) NULL,
    noInterior   VARCHAR(50) NULL,
    Colonia      VARCHAR(250) NULL,
    Municipio    VARCHAR(250) NULL,
    Estado       VARCHAR(250) NULL,
    CodigoPostal VARCHAR(5) NULL,
    Telefono     VARCHAR(50) NULL,
    MonedaNacional VARCHAR(3) NULL
);
