-- Agrega una caja al almacén con la descripción que el control arma ("CAJA aaa-ccc"); responde
-- Resultado = 'OK' y la Llave (el número de caja), o 'NOK' y MSGError (042 clsCajas.GrabarDatosCaja).
DROP PROCEDURE IF EXISTS sp_GrabarCaja;
DELIMITER //
CREATE PROCEDURE sp_GrabarCaja(IN pAlmacen INT, IN pCaja INT,
                               IN pMembreteTT INT, IN pLeyendaTT INT, IN pMembreteMT INT, IN pLeyendaMT INT, IN pIdPoliticaE INT,
                               IN pMostrarCodigoDeProducto BOOLEAN, IN pUsarConsecutivoGeneral BOOLEAN,
                               IN pLetraDeFacturas VARCHAR(10), IN pConsecutivoDeFacturas INT,
                               IN pLetraDeComplementosDePago VARCHAR(10), IN pConsecutivoDeComplementosDePago INT,
                               IN pLetraDeNotasDeCredito VARCHAR(10), IN pConsecutivoDeNotasDeCredito INT,
                               IN pLetraDeTraslados VARCHAR(10), IN pConsecutivoDeTraslados INT,
                               IN pLetraDeRetenciones VARCHAR(10), IN pConsecutivoDeRetenciones INT,
                               IN pUsuario VARCHAR(30), IN pFechaDeActualizacion DATETIME)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado, 0 AS Llave, 'No se pudo grabar la caja' AS MSGError;
    IF EXISTS (SELECT 1 FROM AVI022CAJ WHERE Almacen = pAlmacen AND Caja = pCaja) THEN
        SELECT 'NOK' AS Resultado, pCaja AS Llave, 'La caja ya existe en el almacen' AS MSGError;
    ELSE
        INSERT INTO AVI022CAJ (Almacen, Caja, Descripcion, MembreteTT, LeyendaTT, MembreteMT, LeyendaMT, IdPoliticaE,
                               MostrarCodigoDeProducto, UsarConsecutivoGeneral,
                               LetraDeFacturas, ConsecutivoDeFacturas, LetraDeComplementosDePago, ConsecutivoDeComplementosDePago,
                               LetraDeNotasDeCredito, ConsecutivoDeNotasDeCredito, LetraDeTraslados, ConsecutivoDeTraslados,
                               LetraDeRetenciones, ConsecutivoDeRetenciones, Usuario, FechaDeActualizacion)
        VALUES (pAlmacen, pCaja, CONCAT('CAJA ', LPAD(pAlmacen, 3, '0'), '-', LPAD(pCaja, 3, '0')),
                pMembreteTT, pLeyendaTT, pMembreteMT, pLeyendaMT, pIdPoliticaE,
                pMostrarCodigoDeProducto, pUsarConsecutivoGeneral,
                pLetraDeFacturas, pConsecutivoDeFacturas, pLetraDeComplementosDePago, pConsecutivoDeComplementosDePago,
                pLetraDeNotasDeCredito, pConsecutivoDeNotasDeCredito, pLetraDeTraslados, pConsecutivoDeTraslados,
                pLetraDeRetenciones, pConsecutivoDeRetenciones, pUsuario, pFechaDeActualizacion);
        SELECT 'OK' AS Resultado, pCaja AS Llave, '' AS MSGError;
    END IF;
END //
DELIMITER ;
