-- Notas de crédito a clientes, encabezado (065 ucNotaDeCredito por 042 clsMantNotasDeCredito.GrabarNotaDeCredito:
-- descripción, fecha y hora, almacén, cliente, moneda y tipo de cambio); Serie, Folio y UUID los deja el timbrado
-- de la nota y los lee su impresión (019 frmRptNDC por sp_DatosNotaDeCreditoE).
CREATE TABLE IF NOT EXISTS NotasDeCreditoE (
    IdNDCE               INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    Descripcion          VARCHAR(250) NULL,
    Fecha                DATETIME NULL,
    Hora                 DATETIME NULL,
    Almacen              INT NOT NULL,
    Cliente              INT NOT NULL,
    Moneda               VARCHAR(3) NULL,
    TipoCambio           DECIMAL(18,4) NOT NULL DEFAULT 1,
    Serie                VARCHAR(10) NULL,
    Folio                VARCHAR(20) NULL,
    UUID                 VARCHAR(36) NULL,
    Cancelada            BOOLEAN NOT NULL DEFAULT 0,
    Usuario              VARCHAR(30) NULL,
    FechaDeActualizacion DATETIME NULL
);
