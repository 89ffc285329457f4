-- Cuentas bancarias de cada empleado (042 clsMantEmpleados: Grabar/Consulta/BorrarCuentaFinanciera;
-- 063 ucEmpleado y su frmAgregarCuentasFinancieras).
CREATE TABLE IF NOT EXISTS AVI085EMPC (
    Empleado INT NOT NULL,
    Registro INT NOT NULL,
    Banco    VARCHAR(5) NOT NULL,
    RFC      VARCHAR(20) NULL,
    Cuenta   VARCHAR(50) NOT NULL,
    PRIMARY KEY (Empleado, Registro)
);
