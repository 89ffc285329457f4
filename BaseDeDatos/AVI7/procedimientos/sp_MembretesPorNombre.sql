-- Encabezados de membretes por descripción (042 clsMantMembretes.ConsultaMembretesPorNombre y ...DS; 040 ucCajas y 092 ucCotizadores
-- llenan con ellos sus listas, Membrete y Descripcion).
DROP PROCEDURE IF EXISTS sp_MembretesPorNombre;
DELIMITER //
CREATE PROCEDURE sp_MembretesPorNombre()
BEGIN
    SELECT Membrete, Descripcion, TipoDeImpresora, AnchoDePapel, Usuario, `Fecha de actualizacion`
      FROM AVI020MEM
     ORDER BY Descripcion;
END //
DELIMITER ;
