-- Motivos de cancelación de CFDI del SAT, completo (044 frmMotivo por sp_ConsultaMotivosDeCancelacion).
CREATE TABLE IF NOT EXISTS MotivoCancelaciones (
    Clave       VARCHAR(2) NOT NULL PRIMARY KEY,
    Descripcion VARCHAR(150) NOT NULL
);
INSERT IGNORE INTO MotivoCancelaciones (Clave, Descripcion) VALUES
    ('01', 'Comprobante emitido con errores con relación'),
    ('02', 'Comprobante emitido con errores sin relación'),
    ('03', 'No se llevó a cabo la operación'),
    ('04', 'Operación nominativa relacionada en una factura global');
