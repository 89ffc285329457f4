-- Almacenes (tabla de h11; aquí sólo las columnas que el ingreso lee: 046 frmLogin elige el almacén
-- y ObtenerInformacionDelAlmacenSeleccionado toma su moneda nacional por sp_DatosAlmacen).
CREATE TABLE IF NOT EXISTS AVI002ALM (
    Almacen                  INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    Nombre                   VARCHAR(60) NOT NULL,
    MonedaNacional           VARCHAR(3) NULL
);
