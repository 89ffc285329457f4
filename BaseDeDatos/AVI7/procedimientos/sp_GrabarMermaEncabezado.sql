-- Agrega el encabezado de una merma; responde Resultado = 'OK' con su IdMermaE, o 'NOK'
-- (042 clsMantMermas.GrabarDatosMermaE; 058 ucMerma).
DROP PROCEDURE IF EXISTS sp_GrabarMermaEncabezado;
DELIMITER //
CREATE PROCEDURE sp_GrabarMermaEncabezado(IN pAlmacen INT, IN pFecha DATETIME, IN pTipoDeMerma CHAR(2),
                                          IN pDescripcion VARCHAR(250), IN pMotivo TEXT, IN pUsuario VARCHAR(30))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado, 0 AS IdMermaE;
    INSERT INTO AVI018MMA (Almacen, Fecha, TipoDeMerma, Descripcion, Motivo, Usuario, `Fecha de actualizacion`)
    VALUES (pAlmacen, pFecha, pTipoDeMerma, pDescripcion, pMotivo, pUsuario, NOW());
    SELECT 'OK' AS Resultado, LAST_INSERT_ID() AS IdMermaE;
END //
DELIMITER ;
