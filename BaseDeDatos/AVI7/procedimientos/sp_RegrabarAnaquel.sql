-- Cambia un anaquel; Resultado = 'OK' (042 clsMantAnaqueles.RegrabarDatosAnaquel).
DROP PROCEDURE IF EXISTS sp_RegrabarAnaquel;
DELIMITER //
CREATE PROCEDURE sp_RegrabarAnaquel(IN pAlmacen INT, IN pIdNave INT, IN pIdZona INT, IN pIdAnaquel INT, IN pDescripcion VARCHAR(60), IN pStockMinimo DECIMAL(18,3),
    IN pStockMaximo DECIMAL(18,3), IN pAlto DECIMAL(18,3), IN pAncho DECIMAL(18,3), IN pLargo DECIMAL(18,3), IN pCapacidad DECIMAL(18,3),
    IN pPeso DECIMAL(18,3), IN pActivo BOOLEAN)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    UPDATE AVI002ANA SET Descripcion = pDescripcion, StockMinimo = pStockMinimo, StockMaximo = pStockMaximo, Alto = pAlto, Ancho = pAncho,
           Largo = pLargo, Capacidad = pCapacidad, Peso = pPeso, Activo = pActivo
     WHERE Almacen = pAlmacen AND IdNave = pIdNave AND IdZona = pIdZona AND IdAnaquel = pIdAnaquel;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
