-- Cuentas para depósito de cada almacén (094 ucAlmacen, frmAgregarCuentasFinancieras).
CREATE TABLE IF NOT EXISTS AVI002ALMC (
    Registro INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    Almacen  INT NOT NULL,
    Banco    VARCHAR(10) NOT NULL,
    RFC      VARCHAR(13) NULL,
    Cuenta   VARCHAR(50) NOT NULL
);
