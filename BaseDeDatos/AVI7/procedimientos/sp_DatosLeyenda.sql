-- Datos de una leyenda con sus renglones, uno por fila (Renglon nulo si no tiene); 042 clsMantLeyendas.
DROP PROCEDURE IF EXISTS sp_DatosLeyenda;
DELIMITER //
CREATE PROCEDURE sp_DatosLeyenda(IN pLeyenda INT)
BEGIN
    SELECT e.Leyenda, e.Descripcion, e.TipoDeImpresora, e.AnchoDePapel, e.Usuario, e.`Fecha de actualizacion`,
           r.Renglon, r.Descripcion AS DescripcionLeyenda, r.Negritas, r.DobleTamaño
      FROM AVI021LEY e
      LEFT JOIN AVI021LEYD r ON r.Leyenda = e.Leyenda
     WHERE e.Leyenda = pLeyenda
     ORDER BY r.Renglon;
END //
DELIMITER ;
