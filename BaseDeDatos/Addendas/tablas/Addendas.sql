-- Catálogo de addendas de la base Addendas (042 clsMantClientes.DSInformacionGeneralCliente, 096
-- ucCliente muestra Descripcion y toma Addenda).
CREATE TABLE IF NOT EXISTS Addendas (
    Addenda     INT NOT NULL PRIMARY KEY,
    Descripcion VARCHAR(100) NOT NULL
);
