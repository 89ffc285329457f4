-- Formas de pago del SAT (c_FormaPago), completo.
CREATE TABLE IF NOT EXISTS SATFormaDePago (
    FormaDePago VARCHAR(2) NOT NULL PRIMARY KEY,
    Descripcion VARCHAR(100) NOT NULL,
    InicioVigencia DATETIME NULL,
    FinVigencia DATETIME NULL,
    -- Si la forma se ofrece al capturar un pago (050 ucCapturaDePagos, FdePSAT de la sesión).
    Seleccionable BOOLEAN NOT NULL DEFAULT 1,
    -- Si el pago pasa por un banco, y los patrones de sus cuentas (050 ucCapturaDePagos, al elegir
    -- la forma de pago).
    Bancarizado INT NOT NULL DEFAULT 0,
    PatronCuentaOrdenante VARCHAR(100) NOT NULL DEFAULT 'No',
    PatronCuentaBeneficiaria VARCHAR(100) NOT NULL DEFAULT 'No'
);
INSERT IGNORE INTO SATFormaDePago (FormaDePago, Descripcion) VALUES
    ('01', 'Efectivo'),
    ('02', 'Cheque nominativo'),
    ('03', 'Transferencia electrónica de fondos'),
    ('04', 'Tarjeta de crédito'),
    ('05', 'Monedero electrónico'),
    ('06', 'Dinero electrónico'),
    ('08', 'Vales de despensa'),
    ('12', 'Dación en pago'),
    ('13', 'Pago por subrogación'),
    ('14', 'Pago por consignación'),
    ('15', 'Condonación'),
    ('17', 'Compensación'),
    ('23', 'Novación'),
    ('24', 'Confusión'),
    ('25', 'Remisión de deuda'),
    ('26', 'Prescripción o caducidad'),
    ('27', 'A satisfacción del acreedor'),
    ('28', 'Tarjeta de débito'),
    ('29', 'Tarjeta de servicios'),
    ('30', 'Aplicación de anticipos'),
    ('31', 'Intermediario pagos'),
    ('99', 'Por definir');
UPDATE SATFormaDePago SET Bancarizado = 1, PatronCuentaOrdenante = '[0-9]{11}|[0-9]{18}', PatronCuentaBeneficiaria = '[0-9]{10,11}|[0-9]{15,16}|[0-9]{18}|[A-Z0-9_]{10,50}' WHERE FormaDePago = '02';
UPDATE SATFormaDePago SET Bancarizado = 1, PatronCuentaOrdenante = '[0-9]{10}|[0-9]{16}|[0-9]{18}', PatronCuentaBeneficiaria = '[0-9]{10}|[0-9]{18}' WHERE FormaDePago = '03';
UPDATE SATFormaDePago SET Bancarizado = 1, PatronCuentaOrdenante = '[0-9]{16}', PatronCuentaBeneficiaria = '[0-9]{10,11}|[0-9]{15,16}|[0-9]{18}|[A-Z0-9_]{10,50}' WHERE FormaDePago = '04';
UPDATE SATFormaDePago SET Bancarizado = 1, PatronCuentaOrdenante = '[0-9]{10,11}|[0-9]{15,16}|[0-9]{18}|[A-Z0-9_]{10,50}', PatronCuentaBeneficiaria = '[0-9]{10,11}|[0-9]{15,16}|[0-9]{18}|[A-Z0-9_]{10,50}' WHERE FormaDePago = '05';
UPDATE SATFormaDePago SET Bancarizado = 1, PatronCuentaOrdenante = '[0-9]{10}', PatronCuentaBeneficiaria = 'No' WHERE FormaDePago = '06';
UPDATE SATFormaDePago SET Bancarizado = 1, PatronCuentaOrdenante = '[0-9]{16}', PatronCuentaBeneficiaria = '[0-9]{10,11}|[0-9]{15,16}|[0-9]{18}|[A-Z0-9_]{10,50}' WHERE FormaDePago = '28';
UPDATE SATFormaDePago SET Bancarizado = 1, PatronCuentaOrdenante = '[0-9]{15,16}', PatronCuentaBeneficiaria = '[0-9]{10,11}|[0-9]{15,16}|[0-9]{18}|[A-Z0-9_]{10,50}' WHERE FormaDePago = '29';
UPDATE SATFormaDePago SET PatronCuentaOrdenante = 'Opcional', PatronCuentaBeneficiaria = 'Opcional' WHERE FormaDePago = '99';
