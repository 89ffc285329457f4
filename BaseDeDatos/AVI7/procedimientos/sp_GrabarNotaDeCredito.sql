-- Encabezado de una nota de crédito a cliente (042 clsMantNotasDeCredito.GrabarNotaDeCredito; 065 ucNotaDeCredito):
-- su importe lo suman sus renglones (sp_GrabarNotaDeCreditoDetalle). Devuelve la nota en NotaDeCredito.
DROP PROCEDURE IF EXISTS sp_GrabarNotaDeCredito;
DELIMITER //
CREATE PROCEDURE sp_GrabarNotaDeCredito(IN pDescripcion VARCHAR(250), IN pFecha DATETIME, IN pHora DATETIME, IN pAlmacen INT,
    IN pCliente INT, IN pMoneda VARCHAR(3), IN pTipoCambio DECIMAL(18,6), IN pUsuario VARCHAR(30))
BEGIN
    INSERT INTO NotasDeCreditoE (Descripcion, FechaNDC, Hora, Almacen, Cliente, Moneda, TipoCambio, Usuario, FechaDeActualizacion)
    VALUES (pDescripcion, DATE(pFecha), pHora, pAlmacen, pCliente, IF(IFNULL(pMoneda, '') = '', 'MXN', pMoneda), IFNULL(pTipoCambio, 1), pUsuario, NOW());
    UPDATE NotasDeCreditoE SET NotaDeCredito = IdNDCE WHERE IdNDCE = LAST_INSERT_ID();
    SELECT 'OK' AS Resultado, LAST_INSERT_ID() AS NotaDeCredito, '' AS Error;
END //
DELIMITER ;
