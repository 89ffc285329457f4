-- Una cotización recuperada en la caja pasa a ser una venta (042 clsAVI7N.clsMantOpCaja.MoverCotizacionAVenta,
-- que 056 ucCaja llama al cargarla): una venta nueva del almacén y la caja, con el siguiente número de
-- operación, con la moneda, el cliente, el vendedor, su comisión y las observaciones de la cotización,
-- y los renglones de la cotización con su cantidad, precio, descuento y compra, en su orden, con sus impuestos
-- (su tasa en por ciento pasa a tasa o cuota, como la caja graba los suyos).
DROP PROCEDURE IF EXISTS sp_MoverCotizacionAVenta;
DELIMITER //
CREATE PROCEDURE sp_MoverCotizacionAVenta(IN pIdCotizacionE INT, IN pAlmacen INT, IN pCaja INT,
                                          IN pFechaDeOperacion DATETIME, IN pUsuario VARCHAR(30))
BEGIN
    DECLARE vOperacion BIGINT;
    DECLARE vIdVentaE INT;
    DECLARE EXIT HANDLER FOR SQLEXCEPTION BEGIN ROLLBACK; SELECT 'NOK' AS Resultado; END;
    START TRANSACTION;
    SELECT COALESCE(MAX(Operacion), 0) + 1 INTO vOperacion FROM VentasE WHERE Almacen = pAlmacen AND Caja = pCaja;
    INSERT INTO VentasE (FechaDeVenta, Almacen, Caja, Operacion, Moneda, TipoCambio, Cliente, Vendedor, PorcentajeDeComision,
                         Observaciones, IdCotizacion, Usuario, `Fecha de actualizacion`)
    SELECT pFechaDeOperacion, pAlmacen, pCaja, vOperacion, Moneda, TipoCambio, Cliente, Vendedor, PorcentajeDeComision,
           Observaciones, IdCotizacionE, pUsuario, NOW()
      FROM CotizacionesE WHERE IdCotizacionE = pIdCotizacionE;
    SET vIdVentaE = LAST_INSERT_ID();
    INSERT INTO VentasD (IdVentaE, Producto, Descripcion, Cantidad, Precio, Importe, Moneda, TipoCambio, PrecioMN, ImporteMN,
                         PorcentajeDeDescuento, ListaDePrecios, NumeroDeSerie, IdCompraE, IdCompraD)
    SELECT vIdVentaE, Producto, Descripcion, Cantidad, Precio, Importe, Moneda, TipoCambio, PrecioMN, ImporteMN,
           PorcentajeDeDescuento, ListaDePrecios, NumeroDeSerie, IdCompraE, IdCompraD
      FROM CotizacionesD WHERE IdCotizacionE = pIdCotizacionE AND Cantidad > 0 ORDER BY IdCotizacionD;
    INSERT INTO VentasDImpuestos (IdVentaE, IdVentaD, Impuesto, TipoFactor, TasaOCuota, Importe)
    SELECT vIdVentaE, v.IdVentaD, i.ClaveImpuesto, 'Tasa', i.Tasa / 100, i.Importe
      FROM CotizacionesDImpuestos i
      JOIN (SELECT IdCotizacionD, ROW_NUMBER() OVER (ORDER BY IdCotizacionD) AS n FROM CotizacionesD
             WHERE IdCotizacionE = pIdCotizacionE AND Cantidad > 0) c ON c.IdCotizacionD = i.IdCotizacionD
      JOIN (SELECT IdVentaD, ROW_NUMBER() OVER (ORDER BY IdVentaD) AS n FROM VentasD WHERE IdVentaE = vIdVentaE) v ON v.n = c.n
     WHERE i.IdCotizacionE = pIdCotizacionE;
    COMMIT;
    SELECT 'OK' AS Resultado, vIdVentaE AS IdVentaE, vOperacion AS Operacion;
END //
DELIMITER ;
