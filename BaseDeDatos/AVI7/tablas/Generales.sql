-- Datos generales de la tienda (042 clsMantGenerales: tabla "Generales"; 044, 067, 074 leen estas columnas).
CREATE TABLE IF NOT EXISTS Generales (
    PermitirSeleccionarAlmacen BIT NOT NULL DEFAULT 0,
    ServidorDeCorreoSMTP VARCHAR(100) NULL,
    UsuarioDeCorreoSMTP VARCHAR(100) NULL,
    PasswordDeCorreoSMTP VARCHAR(100) NULL,
    PuertoDeCorreoSMTP INT NULL
);
