-- Catálogo de clientes (025 ucFiltroVentas1 llena su lista de clientes con sp_ClientesPorNombre;
-- 042 clsMantClientes). Solo las columnas que leen sus llamadores.
CREATE TABLE IF NOT EXISTS AVI023CLI (
    Cliente INT NOT NULL PRIMARY KEY,
    Nombre  VARCHAR(250) NOT NULL
);
