-- Cambia el encabezado de una merma; responde Resultado = 'OK' con su IdMermaE, o 'NOK'
-- (042 clsMantMermas.RegrabarDatosMermaE; 058 ucMermaMBC).
DROP PROCEDURE IF EXISTS sp_RegrabarMermaEncabezado;
DELIMITER //
CREATE PROCEDURE sp_RegrabarMermaEncabezado(IN pIdMermaE INT, IN pAlmacen INT, IN pFecha DATETIME, IN pTipoDeMerma CHAR(2),
                                            IN pDescripcion VARCHAR(250), IN pMotivo TEXT, IN pUsuario VARCHAR(30))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado, pIdMermaE AS IdMermaE;
    UPDATE AVI018MMA SET Almacen = pAlmacen, Fecha = pFecha, TipoDeMerma = pTipoDeMerma, Descripcion = pDescripcion,
           Motivo = pMotivo, Usuario = pUsuario, `Fecha de actualizacion` = NOW()
     WHERE IdMermaE = pIdMermaE;
    SELECT IF(ROW_COUNT() > 0, 'OK', 'NOK') AS Resultado, pIdMermaE AS IdMermaE;
END //
DELIMITER ;
