-- Códigos del nivel 5 del catálogo general de productos (023 ucCapturaNivel; archivo GCPLN5.xml).
CREATE TABLE IF NOT EXISTS AVI015CNFN5 (
    IdEstructura INT NOT NULL,
    Codigo VARCHAR(20) NOT NULL,
    Descripcion VARCHAR(60) NOT NULL,
    PRIMARY KEY (IdEstructura, Codigo)
);
