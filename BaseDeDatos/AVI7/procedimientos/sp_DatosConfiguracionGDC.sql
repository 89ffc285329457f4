-- Una estructura del generador de códigos con sus seis niveles (042 clsMantConfGDC.DatosEstructuraDeCodigo).
DROP PROCEDURE IF EXISTS sp_DatosConfiguracionGDC;
DELIMITER //
CREATE PROCEDURE sp_DatosConfiguracionGDC(IN pId INT)
BEGIN
    SELECT * FROM AVI015CNF WHERE Id = pId;
END //
DELIMITER ;
