-- Tipos de inventario físico (085 ucInventario; 042 clsMantInventarios.ConsultaTiposDeInventarioN).
CREATE TABLE IF NOT EXISTS AVI016TDI (
    TipoDeInventario CHAR(2) NOT NULL PRIMARY KEY,
    Descripcion      VARCHAR(60) NOT NULL
);
