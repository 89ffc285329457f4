-- Políticas de devolución por descripción (042 clsMantPoliticas.ConsultaPoliticasPorNombreDS; 040
-- ucCajas llena con ellas su lista, IdPoliticaE y Descripcion).
DROP PROCEDURE IF EXISTS sp_PoliticasPorNombre;
DELIMITER //
CREATE PROCEDURE sp_PoliticasPorNombre()
BEGIN
    SELECT IdPoliticaE, Descripcion, Fecha, Vigente
      FROM AVI026PDD
     ORDER BY Descripcion;
END //
DELIMITER ;
