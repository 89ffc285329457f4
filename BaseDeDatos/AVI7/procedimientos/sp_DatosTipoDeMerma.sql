-- Datos de un tipo de merma por su clave (042 clsMantTiposDeMerma.ConsultaDatosTipoDeMerma).
DROP PROCEDURE IF EXISTS sp_DatosTipoDeMerma;
DELIMITER //
CREATE PROCEDURE sp_DatosTipoDeMerma(IN pTDM CHAR(2))
BEGIN
    SELECT TipoDeMerma, Descripcion
      FROM AVI018TDM
     WHERE TipoDeMerma = pTDM;
END //
DELIMITER ;
