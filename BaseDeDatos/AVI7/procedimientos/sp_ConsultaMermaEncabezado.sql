-- El encabezado de una merma (042 clsMantCompras.DSConsultaComprasPorMerma, tabla MermaE; 058 ucMermaMBC).
DROP PROCEDURE IF EXISTS sp_ConsultaMermaEncabezado;
DELIMITER //
CREATE PROCEDURE sp_ConsultaMermaEncabezado(IN pIdMermaE INT)
BEGIN
    SELECT IdMermaE, Almacen, Fecha, TipoDeMerma, Descripcion, Motivo, Usuario
      FROM AVI018MMA WHERE IdMermaE = pIdMermaE;
END //
DELIMITER ;
