-- Códigos del nivel 3 del catálogo general de productos (023 ucCapturaNivel; archivo GCPLN3.xml).
CREATE TABLE IF NOT EXISTS AVI015CNFN3 (
    IdEstructura INT NOT NULL,
    Codigo VARCHAR(20) NOT NULL,
    Descripcion VARCHAR(60) NOT NULL,
    PRIMARY KEY (IdEstructura, Codigo)
);
