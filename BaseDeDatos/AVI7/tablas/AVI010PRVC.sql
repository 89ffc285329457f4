-- Cuentas de cada proveedor para depósito o transferencia (079 ucProveedores, pestaña de cuentas, y su
-- frmCuentasParaDoT; 042 clsMantProveedores: Grabar/Regrabar/Borrar/ListaDeCuentasParaDoT).
CREATE TABLE IF NOT EXISTS AVI010PRVC (
    Proveedor            INT NOT NULL,
    Banco                VARCHAR(3) NOT NULL,
    Cuenta               VARCHAR(30) NOT NULL,
    Clabe                VARCHAR(30) NULL,
    Moneda               VARCHAR(3) NULL,
    Usuario              VARCHAR(30) NULL,
    FechaDeActualizacion DATETIME NULL,
    PRIMARY KEY (Proveedor, Banco, Cuenta)
);
