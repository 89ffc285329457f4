-- Formas de pago (042 clsMantFormasDePago; 025 ucFiltroVentas1 muestra Descripcion y toma
-- FormaDePago). Solo las columnas que leen sus llamadores.
CREATE TABLE IF NOT EXISTS FormasDePago (
    FormaDePago INT NOT NULL PRIMARY KEY,
    Descripcion VARCHAR(100) NOT NULL
);
-- Las formas de pago del SAT (SAT.SATFormaDePago, que se carga después de la tienda) con su clave
-- como número: la caja graba la clave del SAT ('01' efectivo, '04' tarjeta de crédito...).
INSERT IGNORE INTO FormasDePago (FormaDePago, Descripcion) VALUES
    (1, 'Efectivo'), (2, 'Cheque nominativo'), (3, 'Transferencia electrónica de fondos'),
    (4, 'Tarjeta de crédito'), (5, 'Monedero electrónico'), (6, 'Dinero electrónico'),
    (8, 'Vales de despensa'), (12, 'Dación en pago'), (13, 'Pago por subrogación'),
    (14, 'Pago por consignación'), (15, 'Condonación'), (17, 'Compensación'), (23, 'Novación'),
    (24, 'Confusión'), (25, 'Remisión de deuda'), (26, 'Prescripción o caducidad'),
    (27, 'A satisfacción del acreedor'), (28, 'Tarjeta de débito'), (29, 'Tarjeta de servicios'),
    (30, 'Aplicación de anticipos'), (31, 'Intermediario pagos'), (99, 'Por definir');
