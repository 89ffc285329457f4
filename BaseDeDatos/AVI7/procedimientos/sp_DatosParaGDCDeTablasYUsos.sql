-- Las tablas que pueden guardar los códigos de un nivel del generador (las de los niveles 1 a 6 del
-- catálogo general), para los combos de 083 ucCapturarEstructura (042 clsMantConfGDC.DatosParaGDCDeTablasYUsos).
DROP PROCEDURE IF EXISTS sp_DatosParaGDCDeTablasYUsos;
DELIMITER //
CREATE PROCEDURE sp_DatosParaGDCDeTablasYUsos()
BEGIN
    SELECT CONCAT('AVI015CNFN', n) AS Tabla, CONCAT('NIVEL ', n) AS Descripcion
      FROM (SELECT 1 AS n UNION ALL SELECT 2 UNION ALL SELECT 3 UNION ALL SELECT 4 UNION ALL SELECT 5 UNION ALL SELECT 6) niveles;
END //
DELIMITER ;
