-- Productos y servicios por categoría y subcategoría (039 ucProductosYServicios/ucProductoOServicio).
CREATE TABLE IF NOT EXISTS ProductosYServicios (
    Codigo              VARCHAR(20) NOT NULL PRIMARY KEY,
    Descripcion         VARCHAR(150) NOT NULL,
    Categoria           VARCHAR(10) NOT NULL,
    SubCategoria        VARCHAR(10) NOT NULL,
    Usuario             VARCHAR(30) NULL,
    FechaActualizacion  DATETIME NULL
);
