-- Categorías de productos y servicios (039 ucCategoriasPYS/ucCategoria; 042 clsMantProductosYServicios).
CREATE TABLE IF NOT EXISTS CategoriasPYS (
    Categoria           VARCHAR(10) NOT NULL PRIMARY KEY,
    Descripcion         VARCHAR(100) NOT NULL,
    Usuario             VARCHAR(30) NULL,
    FechaActualizacion  DATETIME NULL
);
