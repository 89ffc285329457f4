-- Una política de devolución con sus renglones (042 clsMantPoliticas.ConsultaDatosPoliticas): 002
-- ucPolitica lee del primero Descripcion, FechaActualizacion y Vigente; 040 ucCajas lista IdPoliticaD y
-- DescripcionPolitica. La política aún sin renglones da un solo registro, con el renglón en nulo.
DROP PROCEDURE IF EXISTS sp_DatosPolitica;
DELIMITER //
CREATE PROCEDURE sp_DatosPolitica(IN pPolitica INT)
BEGIN
    SELECT e.IdPoliticaE, e.Descripcion, e.Fecha AS FechaActualizacion, e.Vigente,
           d.IdPoliticaD, d.Descripcion AS DescripcionPolitica, d.Bold, d.Underline
      FROM AVI026PDD e
      LEFT JOIN AVI026DDD d ON d.IdPoliticaE = e.IdPoliticaE
     WHERE e.IdPoliticaE = pPolitica
     ORDER BY d.IdPoliticaD;
END //
DELIMITER ;
