-- Un anaquel por su número (042 clsMantAnaqueles.ConsultaDatosAnaquel, 064 ucAnaquel).
DROP PROCEDURE IF EXISTS sp_DatosAnaquel;
DELIMITER //
CREATE PROCEDURE sp_DatosAnaquel(IN pIdAnaquel INT)
BEGIN
    SELECT Almacen, IdNave, IdZona, IdAnaquel, Descripcion, StockMinimo, StockMaximo, Alto, Ancho, Largo, Capacidad, Peso, Activo FROM AVI002ANA WHERE IdAnaquel = pIdAnaquel;
END //
DELIMITER ;
