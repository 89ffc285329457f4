-- Bancos del SAT (046 frmCatalogoGenerico SATBancos en la base SAT; solo consulta).
CREATE TABLE IF NOT EXISTS SATBancos (
    Banco       VARCHAR(3) NOT NULL PRIMARY KEY,
    Descripcion VARCHAR(60) NOT NULL,
    RazonSocial VARCHAR(250) NULL
);
