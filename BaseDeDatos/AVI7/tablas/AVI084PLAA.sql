-- Actividades de cada plaza de AVI084PLA (062 ucPlaza).
CREATE TABLE IF NOT EXISTS AVI084PLAA (
    Actividad                INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    Almacen                  INT NOT NULL,
    Plaza                    INT NOT NULL,
    Descripcion              VARCHAR(120) NOT NULL
);
