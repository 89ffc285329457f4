-- Notas de crédito de clientes: su importe y lo ya aplicado a pagos (042
-- clsMantNotasDeCredito.NDCVigentesPorCliente, que la captura de pagos 050 consulta al cobrar a un
-- cliente). Solo las columnas que lee sp_NDCVigentesPorCliente; y las de 065 ucNotaDeCredito
-- (042 clsMantNotasDeCredito.GrabarNotaDeCredito: hora, almacén, usuario); Serie, Folio y UUID los deja el
-- timbrado de la nota y los lee su impresión (019 frmRptNDC por sp_DatosNotaDeCreditoE); los nombres y rutas del PDF
-- y el XML de la nota timbrada, sp_LevantaNDCPDFyXML; el motivo y la fecha de su cancelación, sp_CancelarNotaDeCredito.
CREATE TABLE IF NOT EXISTS NotasDeCreditoE (
    IdNDCE              INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    NotaDeCredito       INT NOT NULL DEFAULT 0,
    FechaNDC            DATETIME NOT NULL,
    Cliente             INT NOT NULL,
    IdVentaEO           INT NULL,
    FormaDePago         VARCHAR(2) NULL,
    Moneda              VARCHAR(3) NOT NULL DEFAULT 'MXN',
    TipoCambio          DECIMAL(18,6) NOT NULL DEFAULT 1,
    ImporteDevolucion   DECIMAL(18,6) NOT NULL DEFAULT 0,
    ImporteDevolucionMN DECIMAL(18,6) NOT NULL DEFAULT 0,
    Descripcion         VARCHAR(250) NULL,
    Complemento_UUID    VARCHAR(40) NULL,
    ValorAplicado       DECIMAL(18,6) NOT NULL DEFAULT 0,
    ValorAplicadoMN     DECIMAL(18,6) NOT NULL DEFAULT 0,
    NotaPorSobrante     BOOLEAN NOT NULL DEFAULT 0,
    Hora                 DATETIME NULL,
    Almacen              INT NULL,
    Serie                VARCHAR(10) NULL,
    Folio                VARCHAR(20) NULL,
    UUID                 VARCHAR(36) NULL,
    Cancelada            BOOLEAN NOT NULL DEFAULT 0,
    MotivoCancelacion    VARCHAR(250) NULL,
    FechaCancelacion     DATETIME NULL,
    NombrePDF            VARCHAR(255) NULL,
    ArchivoPDF           VARCHAR(255) NULL,
    NombreXML            VARCHAR(255) NULL,
    ArchivoXML           VARCHAR(255) NULL,
    Usuario              VARCHAR(30) NULL,
    FechaDeActualizacion DATETIME NULL
);
