-- Registra el encabezado de una devolución a proveedor de la compra pIdCompraEO; responde Resultado = 'OK'
-- con su IdDevolucionE, o 'NOK' (042 clsMantCompras.GrabarDevolucionE; 068 ucDevolucionDetalle).
DROP PROCEDURE IF EXISTS sp_GrabarDAPEncabezado;
DELIMITER //
CREATE PROCEDURE sp_GrabarDAPEncabezado(IN pFecha DATETIME, IN pIdCompraEO INT, IN pMotivo VARCHAR(250),
                                        IN pUsuario VARCHAR(30))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado, 0 AS IdDevolucionE;
    INSERT INTO AVI014DEVE (Fecha, IdCompraEO, Motivo, Usuario, `Fecha de actualizacion`)
    VALUES (pFecha, pIdCompraEO, pMotivo, pUsuario, NOW());
    SELECT 'OK' AS Resultado, LAST_INSERT_ID() AS IdDevolucionE;
END //
DELIMITER ;
