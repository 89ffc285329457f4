-- Agrega un anaquel a la zona con el siguiente número (único entre almacenes, pues se consulta solo por él); Resultado = 'OK' y la Llave (042 clsMantAnaqueles.GrabarDatosAnaquel).
DROP PROCEDURE IF EXISTS sp_GrabarAnaquel;
DELIMITER //
CREATE PROCEDURE sp_GrabarAnaquel(IN pAlmacen INT, IN pIdNave INT, IN pIdZona INT, IN pDescripcion VARCHAR(60), IN pStockMinimo DECIMAL(18,3), IN pStockMaximo DECIMAL(18,3),
    IN pAlto DECIMAL(18,3), IN pAncho DECIMAL(18,3), IN pLargo DECIMAL(18,3), IN pCapacidad DECIMAL(18,3), IN pPeso DECIMAL(18,3))
BEGIN
    DECLARE vAnaquel INT;
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado, 0 AS Llave;
    SELECT IFNULL(MAX(IdAnaquel), 0) + 1 INTO vAnaquel FROM AVI002ANA;
    INSERT INTO AVI002ANA (Almacen, IdNave, IdZona, IdAnaquel, Descripcion, StockMinimo, StockMaximo, Alto, Ancho, Largo, Capacidad, Peso, Activo)
    VALUES (pAlmacen, pIdNave, pIdZona, vAnaquel, pDescripcion, pStockMinimo, pStockMaximo, pAlto, pAncho, pLargo, pCapacidad, pPeso, 1);
    SELECT 'OK' AS Resultado, vAnaquel AS Llave;
END //
DELIMITER ;
