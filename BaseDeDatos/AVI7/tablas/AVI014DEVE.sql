-- Devoluciones a proveedor, encabezado: la compra de la que salen, el motivo y quien la registra
-- (042 clsMantCompras.GrabarDevolucionE, sp_GrabarDAPEncabezado; 068 ucDevolucionDetalle).
CREATE TABLE IF NOT EXISTS AVI014DEVE (
    IdDevolucionE   INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    Fecha           DATETIME NOT NULL,
    IdCompraEO      INT NOT NULL,
    Motivo          VARCHAR(250) NULL,
    Usuario         VARCHAR(30) NULL,
    `Fecha de actualizacion` DATETIME NULL
);
