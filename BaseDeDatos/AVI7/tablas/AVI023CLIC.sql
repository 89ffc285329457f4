-- Cuentas bancarias de cada cliente (042 clsMantClientes: Grabar/Consulta/BorrarCuentaFinanciera;
-- 096 ucCliente y su frmAgregarCuentasFinancieras).
CREATE TABLE IF NOT EXISTS AVI023CLIC (
    Cliente  INT NOT NULL,
    Registro INT NOT NULL,
    Banco    VARCHAR(5) NOT NULL,
    RFC      VARCHAR(20) NULL,
    Cuenta   VARCHAR(50) NOT NULL,
    PRIMARY KEY (Cliente, Registro)
);
