-- Liga a la oferta los productos de la lista separada por comas (042 clsALVIVIO.clsMantOfertas.
-- ActualizarParametrosDeOfertaEnProductos; 053 ucOfertaPorcentual); responde Resultado con su IdOferta.
DROP PROCEDURE IF EXISTS sp_ActualizaParametrosDeOfertaEnProductos;
DELIMITER //
CREATE PROCEDURE sp_ActualizaParametrosDeOfertaEnProductos(IN pIdOfertaE INT, IN pProductos TEXT)
BEGIN
    DECLARE vResto TEXT DEFAULT IFNULL(pProductos, '');
    DECLARE vProducto VARCHAR(30);
    WHILE vResto <> '' DO
        SET vProducto = TRIM(SUBSTRING_INDEX(vResto, ',', 1));
        SET vResto = IF(LOCATE(',', vResto) > 0, SUBSTRING(vResto, LOCATE(',', vResto) + 1), '');
        IF vProducto <> '' THEN
            INSERT IGNORE INTO OfertasD (IdOfertaE, Producto) VALUES (pIdOfertaE, vProducto);
        END IF;
    END WHILE;
    SELECT 'OK' AS Resultado, pIdOfertaE AS IdOferta;
END //
DELIMITER ;
