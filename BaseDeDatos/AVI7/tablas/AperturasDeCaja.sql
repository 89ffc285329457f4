-- La apertura de una caja en un día con su fondo inicial y hasta seis incrementos (102 ucFondoDeCaja:
-- 042 clsMantCajas.AbrirCaja, ModificarFondoDeCaja, ConsultaEstadoDeLaCaja).
CREATE TABLE IF NOT EXISTS AperturasDeCaja (
    Almacen                  INT NOT NULL,
    Caja                     INT NOT NULL,
    FechaDeOperacion         DATE NOT NULL,
    HoraDeOperacion          TIME NULL,
    EfectivoAlIniciarElDia   DECIMAL(18,2) NOT NULL DEFAULT 0,
    HoraDeIncremento1        TIME NULL,
    ImporteDeIncremento1     DECIMAL(18,2) NOT NULL DEFAULT 0,
    HoraDeIncremento2        TIME NULL,
    ImporteDeIncremento2     DECIMAL(18,2) NOT NULL DEFAULT 0,
    HoraDeIncremento3        TIME NULL,
    ImporteDeIncremento3     DECIMAL(18,2) NOT NULL DEFAULT 0,
    HoraDeIncremento4        TIME NULL,
    ImporteDeIncremento4     DECIMAL(18,2) NOT NULL DEFAULT 0,
    HoraDeIncremento5        TIME NULL,
    ImporteDeIncremento5     DECIMAL(18,2) NOT NULL DEFAULT 0,
    HoraDeIncremento6        TIME NULL,
    ImporteDeIncremento6     DECIMAL(18,2) NOT NULL DEFAULT 0,
    CajaCerrada              BOOLEAN NOT NULL DEFAULT 0,
    FechaDeCierre            DATE NULL,
    HoraDeCierre             TIME NULL,
    PRIMARY KEY (Almacen, Caja, FechaDeOperacion)
);
