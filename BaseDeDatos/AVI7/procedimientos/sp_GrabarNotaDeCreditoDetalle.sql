-- Un renglón de una nota de crédito a cliente: la cantidad devuelta de un renglón de venta; su valor (al precio del
-- renglón) se suma al importe de la nota (042 clsMantNotasDeCredito.GrabarNotaDeCreditoDetalle). Devuelve su Llave.
DROP PROCEDURE IF EXISTS sp_GrabarNotaDeCreditoDetalle;
DELIMITER //
CREATE PROCEDURE sp_GrabarNotaDeCreditoDetalle(IN pIdNDCE INT, IN pIdVentaE INT, IN pIdVentaD INT, IN pCantidadDevuelta DECIMAL(18,3),
    IN pUsuario VARCHAR(30), IN pFechaDeActualizacion DATETIME)
BEGIN
    INSERT INTO NotasDeCreditoD (IdNDCE, IdVentaE, IdVentaD, CantidadDevuelta, Usuario, FechaDeActualizacion)
    VALUES (pIdNDCE, pIdVentaE, pIdVentaD, pCantidadDevuelta, pUsuario, pFechaDeActualizacion);
    SELECT LAST_INSERT_ID() INTO @llave;
    UPDATE NotasDeCreditoE n JOIN VentasD d ON d.IdVentaD = pIdVentaD
       SET n.ImporteDevolucion = n.ImporteDevolucion + d.Precio * pCantidadDevuelta,
           n.ImporteDevolucionMN = n.ImporteDevolucionMN + d.PrecioMN * pCantidadDevuelta
     WHERE n.IdNDCE = pIdNDCE;
    SELECT 'OK' AS Resultado, @llave AS Llave, '' AS Error;
END //
DELIMITER ;
