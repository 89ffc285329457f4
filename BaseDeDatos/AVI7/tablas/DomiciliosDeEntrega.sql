-- Domicilio de entrega de una venta (007 frmDomicilioDeEntrega lo registra con spRegrabarDomicilioDeEntrega;
-- la nota de venta lo imprime, spObtenerDomicilioDeEntrega). Solo las columnas que leen sus llamadores.
CREATE TABLE IF NOT EXISTS DomiciliosDeEntrega (
    IdVentaE      INT NOT NULL PRIMARY KEY,
    Domicilio     VARCHAR(250) NOT NULL,
    EntreCalles   VARCHAR(250) NULL,
    Colonia       VARCHAR(250) NOT NULL,
    Municipio     VARCHAR(250) NULL,
    Estado        VARCHAR(250) NULL,
    Referencia    VARCHAR(250) NULL,
    Recibe        VARCHAR(250) NOT NULL,
    Telefono      VARCHAR(50) NULL,
    Celular       VARCHAR(50) NULL,
    Observaciones VARCHAR(500) NULL
);
