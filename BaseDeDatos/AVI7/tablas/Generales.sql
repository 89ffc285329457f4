-- Datos generales de la tienda (042 clsMantGenerales: tabla "Generales"; 044, 067, 074 leen estas columnas).
CREATE TABLE IF NOT EXISTS Generales (
    PermitirSeleccionarAlmacen BIT NOT NULL DEFAULT 0,
    -- Lo que 046 Main2 toma al ingresar (los datos del servicio web aún no se usan).
    UtilizarMargenDeUtilidad BIT NOT NULL DEFAULT 0,
    ServicioPaginaWeb BIT NOT NULL DEFAULT 0,
    FechaDeInicioWeb DATETIME NULL,
    PuertoTiendaWeb VARCHAR(10) NULL,
    ServicioWebSuspendido BIT NOT NULL DEFAULT 0,
    MotivoSuspencionWeb VARCHAR(250) NULL,
    FechaSuspencionWeb DATETIME NULL,
    CarpetaImagenesWeb VARCHAR(250) NULL,
    CarpetaInstructivosPDFWeb VARCHAR(250) NULL,
    CarpetaInformacionTecnicaPDFWeb VARCHAR(250) NULL,
    CarpetaDeVideoWeb VARCHAR(250) NULL,
    PuertoFTPWeb VARCHAR(10) NULL,
    UsuarioFTPWeb VARCHAR(100) NULL,
    PasswordFTPWeb VARCHAR(100) NULL,
    FacturacionDePrueba BIT NOT NULL DEFAULT 0,
    ServidorDeCorreoSMTP VARCHAR(100) NULL,
    UsuarioDeCorreoSMTP VARCHAR(100) NULL,
    PasswordDeCorreoSMTP VARCHAR(100) NULL,
    PuertoDeCorreoSMTP INT NULL
);
