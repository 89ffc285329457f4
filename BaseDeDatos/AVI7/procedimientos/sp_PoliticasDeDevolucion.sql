-- La política de devolución de una caja (042 clsMantNotas.DSNotaPorVenta, tabla PDD de la nota de 007).
DROP PROCEDURE IF EXISTS sp_PoliticasDeDevolucion;
DELIMITER //
CREATE PROCEDURE sp_PoliticasDeDevolucion(IN pIdPoliticaE INT)
BEGIN
    SELECT IdPoliticaE, Descripcion
      FROM AVI026PDD
     WHERE IdPoliticaE = pIdPoliticaE;
END //
DELIMITER ;
