-- Regraba una partida de compra con lo que capturó el editor de productos (su importe es el costo
-- total que muestra, cantidad por costo), y el producto en el catálogo AVI015PRO (042
-- clsMantCompras.ActualizarRegistroCompraDetalle; 004 frmGrabaEnSP).
DROP PROCEDURE IF EXISTS sp_ActualizarRegistroCompraDetalle;
DELIMITER //
CREATE PROCEDURE sp_ActualizarRegistroCompraDetalle(
    IN pIdCompraE INT, IN pIdCompraD INT, IN pNoIdentificacion VARCHAR(100), IN pProducto VARCHAR(30),
    IN pDescripcion VARCHAR(250), IN pDescripcionCorta VARCHAR(100), IN pClaveProdServ VARCHAR(8),
    IN pProductoPP BIT, IN pKitArmado BIT, IN pRequiereSP BIT, IN pCantidadSP INT, IN pCodigoAlterno VARCHAR(50),
    IN pPresentacion INT, IN pContenido DECIMAL(18,6), IN pClaveUnidad VARCHAR(3), IN pAlto INT, IN pAncho INT,
    IN pLargo INT, IN pVolumen DECIMAL(18,6), IN pMarca INT, IN pDepartamento INT, IN pFamilia INT,
    IN pAlmacen INT, IN pNave INT, IN pZona INT, IN pAnaquel INT, IN pModelo VARCHAR(50), IN pColor INT,
    IN pTalla INT, IN pMoneda VARCHAR(3), IN pTipoCambio DECIMAL(18,6), IN pCantidad DECIMAL(18,6),
    IN pCosto DECIMAL(18,6), IN pPorcentajeDescuento DECIMAL(18,6), IN pProductoSimilar1 VARCHAR(30),
    IN pProductoSimilar2 VARCHAR(30), IN pProductoSimilar3 VARCHAR(30), IN pUsuario VARCHAR(30),
    IN pFechaDeActualizacion DATETIME, IN pIdCompraEO INT, IN pIdCompraDO INT)
BEGIN
    UPDATE AVI014COMD
       SET NoIdentificacion = pNoIdentificacion, Producto = pProducto, Descripcion = pDescripcion,
           ClaveProdServ = pClaveProdServ, ProductoPP = pProductoPP, KitArmado = pKitArmado,
           RequiereSP = pRequiereSP, CantidadSP = pCantidadSP, CodigoAlterno = pCodigoAlterno,
           Presentacion = pPresentacion, Contenido = pContenido, ClaveUnidad = pClaveUnidad, Alto = pAlto,
           Ancho = pAncho, Largo = pLargo, Volumen = pVolumen, Marca = pMarca, Departamento = pDepartamento,
           Familia = pFamilia, Almacen = pAlmacen, Nave = pNave, Zona = pZona, Anaquel = pAnaquel,
           Modelo = pModelo, Color = pColor, Talla = pTalla, Moneda = pMoneda, TipoCambio = pTipoCambio,
           Cantidad = pCantidad, Costo = pCosto, Importe = pCantidad * pCosto, PorcentajeDescuento = pPorcentajeDescuento,
           ProductoSimilar1 = pProductoSimilar1, ProductoSimilar2 = pProductoSimilar2,
           ProductoSimilar3 = pProductoSimilar3, Usuario = pUsuario, `Fecha de actualizacion` = pFechaDeActualizacion
     WHERE IdCompraE = pIdCompraE AND IdCompraD = pIdCompraD;
    IF EXISTS (SELECT 1 FROM AVI014COMD WHERE IdCompraE = pIdCompraE AND IdCompraD = pIdCompraD) THEN
        INSERT INTO AVI015PRO (Producto, Descripcion, Departamento, Familia, Marca, Talla, Color, Modelo)
        VALUES (pProducto, pDescripcion, pDepartamento, pFamilia, pMarca, pTalla, pColor, pModelo)
        ON DUPLICATE KEY UPDATE Descripcion = pDescripcion, Departamento = pDepartamento, Familia = pFamilia,
                                Marca = pMarca, Talla = pTalla, Color = pColor, Modelo = pModelo;
        SELECT 'OK' AS Resultado, '' AS `Codigo de error`;
    ELSE
        SELECT 'NOK' AS Resultado, 'NOEXISTE' AS `Codigo de error`;
    END IF;
END //
DELIMITER ;
