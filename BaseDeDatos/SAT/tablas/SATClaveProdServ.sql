-- Claves de productos y servicios del SAT (004 ucProducto busca el nombre de una clave con
-- sp_ConsultaNombreDeProducto; 021 ucBuscarCodProdSAT las busca por texto). Los dos primeros dígitos son
-- la división, los siguientes el grupo, la clase y la subclase.
CREATE TABLE IF NOT EXISTS SATClaveProdServ (
    ClaveProdServ  VARCHAR(8) NOT NULL PRIMARY KEY,
    Descripcion    VARCHAR(300) NOT NULL,
    InicioVigencia DATETIME NULL,
    FinVigencia    DATETIME NULL
);
-- Solo las claves que usan las pruebas (tornillos y clavos, en el editor de productos de 004).
INSERT IGNORE INTO SATClaveProdServ (ClaveProdServ, Descripcion) VALUES
    ('31161500', 'Tornillos'),
    ('31161501', 'Tornillos de cabeza hueca'),
    ('31161502', 'Tornillos para madera'),
    ('31162001', 'Clavos de ferretería');
