-- Quita un producto de un kit al borrar su renglón en el editor (042 clsMantKits.BorrarSubProducto ← 031
-- ucArmaKits, que lee Resultado): pIdKitE es la compra del kit y pIdKitD el renglón del producto en el kit,
-- las columnas 0 y 1 de su lista (sp_DatosSubProductoIdCompraD).
DROP PROCEDURE IF EXISTS sp_BorrarSubProductoKit;
DELIMITER //
CREATE PROCEDURE sp_BorrarSubProductoKit(IN pIdKitE INT, IN pIdKitD INT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    DELETE FROM AVI014COMDSP WHERE IdCompraE = pIdKitE AND IdKitD = pIdKitD;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
