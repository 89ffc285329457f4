-- Agrega un anaquel a un inventario físico; responde Resultado = 'OK' o 'NOK'
-- (042 clsMantInventarios.GrabarInventarioAnaquel; 085 ucInventario).
DROP PROCEDURE IF EXISTS sp_GrabaAnaquelInventarioE;
DELIMITER //
CREATE PROCEDURE sp_GrabaAnaquelInventarioE(IN pAlmacen INT, IN pIdInventarioE INT, IN pNave INT, IN pZona INT,
                                            IN pAnaquel INT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    INSERT INTO AVI016INVA (IdInventarioE, Almacen, Nave, Zona, Anaquel)
    VALUES (pIdInventarioE, pAlmacen, pNave, pZona, pAnaquel);
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
