-- Encabezados de leyendas por descripción (042 clsMantLeyendas.ConsultaLeyendasPorNombre y ...DS; 040 ucCajas y 092 ucCotizadores
-- llenan con ellos sus listas, Leyenda y Descripcion).
DROP PROCEDURE IF EXISTS sp_LeyendasPorNombre;
DELIMITER //
CREATE PROCEDURE sp_LeyendasPorNombre()
BEGIN
    SELECT Leyenda, Descripcion, TipoDeImpresora, AnchoDePapel, Usuario, `Fecha de actualizacion`
      FROM AVI021LEY
     ORDER BY Descripcion;
END //
DELIMITER ;
