-- Usuarios del programa y su grupo (013 ucAutorizaGruposYUsuarios, frmUsuarios, frmAsignarPassword;
-- 046 frmLogin; 042 clsMantUsuarios). Perfil es el nombre con que ingresa; Contraseña vacía pide
-- la contraseña nueva en el primer ingreso.
CREATE TABLE IF NOT EXISTS AVI091USU (
    Usuario                  INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    Grupo                    INT NOT NULL,
    Perfil                   VARCHAR(30) NOT NULL UNIQUE,
    Nombre                   VARCHAR(60) NULL,
    Ubicacion                VARCHAR(60) NULL,
    Contraseña               VARCHAR(120) NOT NULL DEFAULT ''
);
