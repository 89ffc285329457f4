-- Tasas del IVA trasladado que puede tener la zona de un almacén, en porcentaje (042 clsMantImpuestos.ConsultaImpuestosSAT).
DROP PROCEDURE IF EXISTS sp_ConsultaImpuestosSAT;
DELIMITER //
CREATE PROCEDURE sp_ConsultaImpuestosSAT()
BEGIN
    SELECT DISTINCT CAST(Porcentaje AS DECIMAL(9,2)) AS Porcentaje, CONCAT(Descripcion, ' ', CAST(Porcentaje AS DECIMAL(9,2)), '%') AS Descripcion
      FROM SAT.vwImpuestosTasaOCuota
     WHERE Impuesto = '002' AND Traslado = 1 AND RangoOFijo = 'Fijo'
     ORDER BY Porcentaje DESC;
END //
DELIMITER ;
