-- Subcategorías de cada categoría de productos y servicios (039 ucSubCategorias/ucSubCategoria).
CREATE TABLE IF NOT EXISTS SubCategoriasPYS (
    Categoria           VARCHAR(10) NOT NULL,
    SubCategoria        VARCHAR(10) NOT NULL,
    Descripcion         VARCHAR(100) NOT NULL,
    Usuario             VARCHAR(30) NULL,
    FechaActualizacion  DATETIME NULL,
    PRIMARY KEY (Categoria, SubCategoria),
    FOREIGN KEY (Categoria) REFERENCES CategoriasPYS (Categoria)
);
