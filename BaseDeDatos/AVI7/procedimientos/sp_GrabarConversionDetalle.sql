-- Un renglón de conversión (042 clsMantCompras.GrabarConversionD, 029 ucConvertirProducto), copia de la
-- partida pIdCompraDO de la compra pIdCompraEO: en el CR sale con pCantidad en negativo y su costo; en el CA
-- entran pCantidad piezas con el importe de lo que salió de esa partida en su CR, repartido entre ellas.
DROP PROCEDURE IF EXISTS sp_GrabarConversionDetalle;
DELIMITER //
CREATE PROCEDURE sp_GrabarConversionDetalle(IN pIdCompraE INT, IN pIdCompraEO INT, IN pIdCompraDO INT,
    IN pCantidad DECIMAL(18,6))
BEGIN
    DECLARE vTipo VARCHAR(2);
    DECLARE vSalida INT;
    DECLARE vImporte DECIMAL(18,6);
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    SELECT TipoDeDocumento, IdCompraEO INTO vTipo, vSalida FROM AVI014COM WHERE IdCompraE = pIdCompraE;
    IF vTipo = 'CR' THEN
        UPDATE AVI014COM SET IdCompraEO = pIdCompraEO WHERE IdCompraE = pIdCompraE;
        SELECT -pCantidad * Costo INTO vImporte FROM AVI014COMD WHERE IdCompraE = pIdCompraEO AND IdCompraD = pIdCompraDO;
        SET pCantidad = -pCantidad;
    ELSE
        SELECT -SUM(Importe) INTO vImporte FROM AVI014COMD WHERE IdCompraE = vSalida AND IdCompraDO = pIdCompraDO;
    END IF;
    INSERT INTO AVI014COMD (IdCompraE, NoIdentificacion, Producto, Descripcion, ClaveProdServ, Presentacion,
                            Contenido, ClaveUnidad, Marca, Departamento, Familia, Almacen, Nave, Zona, Anaquel,
                            Moneda, TipoCambio, Cantidad, Costo, Importe, IdCompraDO, Usuario, `Fecha de actualizacion`)
    SELECT pIdCompraE, NoIdentificacion, Producto, Descripcion, ClaveProdServ, Presentacion, Contenido,
           ClaveUnidad, Marca, Departamento, Familia, Almacen, Nave, Zona, Anaquel, Moneda, TipoCambio,
           pCantidad, vImporte / pCantidad, vImporte, pIdCompraDO, Usuario, NOW()
      FROM AVI014COMD WHERE IdCompraE = pIdCompraEO AND IdCompraD = pIdCompraDO;
    SELECT IF(ROW_COUNT() = 1, 'OK', 'NOK') AS Resultado;
END //
DELIMITER ;
