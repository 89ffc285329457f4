-- Un renglón de una nota de crédito a cliente (042 clsMantNotasDeCredito.GrabarNotaDeCreditoDetalle): el selector de
-- 065 entrega las piezas del renglón de venta devueltas en total, con las de notas anteriores no canceladas, y la nota
-- guarda las que agrega; su valor (al precio del renglón) se suma al de la nota. Devuelve su Llave.
DROP PROCEDURE IF EXISTS sp_GrabarNotaDeCreditoDetalle;
DELIMITER //
CREATE PROCEDURE sp_GrabarNotaDeCreditoDetalle(IN pIdNDCE INT, IN pIdVentaE INT, IN pIdVentaD INT, IN pCantidadDevuelta DECIMAL(18,3),
    IN pUsuario VARCHAR(30), IN pFechaDeActualizacion DATETIME)
BEGIN
    DECLARE vCantidad DECIMAL(18,3) DEFAULT pCantidadDevuelta - (SELECT IFNULL(SUM(d.CantidadDevuelta), 0) FROM NotasDeCreditoD d
        JOIN NotasDeCreditoE n ON n.IdNDCE = d.IdNDCE WHERE d.IdVentaD = pIdVentaD AND NOT n.Cancelada);
    INSERT INTO NotasDeCreditoD (IdNDCE, IdVentaE, IdVentaD, CantidadDevuelta, Usuario, FechaDeActualizacion)
    VALUES (pIdNDCE, pIdVentaE, pIdVentaD, vCantidad, pUsuario, pFechaDeActualizacion);
    SELECT LAST_INSERT_ID() INTO @llave;
    UPDATE NotasDeCreditoE n JOIN VentasD d ON d.IdVentaD = pIdVentaD
       SET n.ImporteDevolucion = n.ImporteDevolucion + d.Precio * vCantidad,
           n.ImporteDevolucionMN = n.ImporteDevolucionMN + d.PrecioMN * vCantidad
     WHERE n.IdNDCE = pIdNDCE;
    SELECT 'OK' AS Resultado, @llave AS Llave, '' AS Error;
END //
DELIMITER ;
