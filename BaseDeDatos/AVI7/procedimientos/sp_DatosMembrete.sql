-- Datos de un membrete con sus renglones, uno por fila (Renglon nulo si no tiene); 042 clsMantMembretes.
DROP PROCEDURE IF EXISTS sp_DatosMembrete;
DELIMITER //
CREATE PROCEDURE sp_DatosMembrete(IN pMembrete INT)
BEGIN
    SELECT e.Membrete, e.Descripcion, e.TipoDeImpresora, e.AnchoDePapel, e.Usuario, e.`Fecha de actualizacion`,
           r.Renglon, r.Descripcion AS DescripcionMembrete, r.Negritas, r.DobleTamaño
      FROM AVI020MEM e
      LEFT JOIN AVI020MEMD r ON r.Membrete = e.Membrete
     WHERE e.Membrete = pMembrete
     ORDER BY r.Renglon;
END //
DELIMITER ;
