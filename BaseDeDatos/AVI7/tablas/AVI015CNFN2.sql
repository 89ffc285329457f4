-- Códigos del nivel 2 del catálogo general de productos (023 ucCapturaNivel; archivo GCPLN2.xml).
CREATE TABLE IF NOT EXISTS AVI015CNFN2 (
    IdEstructura INT NOT NULL,
    Codigo VARCHAR(20) NOT NULL,
    Descripcion VARCHAR(60) NOT NULL,
    PRIMARY KEY (IdEstructura, Codigo)
);
