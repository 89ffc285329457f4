-- Políticas de devolución, encabezado (002 ucPoliticas lista AVI026PDD; 040 ucCajas asigna una a la
-- caja por IdPoliticaE).
CREATE TABLE IF NOT EXISTS AVI026PDD (
    IdPoliticaE INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    Descripcion VARCHAR(100) NOT NULL,
    Fecha       DATETIME NULL,
    Vigente     BIT NOT NULL DEFAULT 1
);
