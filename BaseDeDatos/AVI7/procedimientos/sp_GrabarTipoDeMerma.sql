-- Agrega un tipo de merma con la clave dada; Resultado = 'OK', o 'NOK' si la clave ya existe
-- (042 clsMantTiposDeMerma.GrabarDatosTipoDeMerma).
DROP PROCEDURE IF EXISTS sp_GrabarTipoDeMerma;
DELIMITER //
CREATE PROCEDURE sp_GrabarTipoDeMerma(IN pTDM CHAR(2), IN pDescripcion VARCHAR(60))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    INSERT INTO AVI018TDM (TipoDeMerma, Descripcion) VALUES (pTDM, pDescripcion);
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
