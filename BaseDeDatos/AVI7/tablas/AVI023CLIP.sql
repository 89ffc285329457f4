-- Productos con precio asignado a un cliente: la lista de precios que se le respeta
-- (042 clsMantPreciosPC; 096 ucCliente, pestaña de precios por cliente).
CREATE TABLE IF NOT EXISTS AVI023CLIP (
    Cliente                  INT NOT NULL,
    Producto                 VARCHAR(30) NOT NULL,
    `Codigo alterno`         VARCHAR(30) NULL,
    Descripcion              VARCHAR(250) NULL,
    Lista                    INT NOT NULL,
    Usuario                  VARCHAR(30) NULL,
    `Fecha de actualizacion` DATETIME NULL,
    PRIMARY KEY (Cliente, Producto)
);
