-- Los datos de una oferta (042 clsALVIVIO.clsMantOfertas.ConsultaDatosOferta; 053 ucOfertaPorcentual).
DROP PROCEDURE IF EXISTS sp_DatosOferta;
DELIMITER //
CREATE PROCEDURE sp_DatosOferta(IN pIdOfertaE INT)
BEGIN
    SELECT IdOfertaE, Descripcion AS DescripcionOferta, Almacen, Departamento, Familia, Marca, TipoDeOferta,
           Porcentaje, CantidadMaximaDePiezas, FechaIniciar, FechaTerminar, SoloEfectivo
      FROM OfertasE WHERE IdOfertaE = pIdOfertaE;
END //
DELIMITER ;
