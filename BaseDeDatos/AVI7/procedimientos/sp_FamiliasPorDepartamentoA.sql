-- Las familias de un departamento (042 clsMantFamilias.ConsultaFamiliasPorDepartamento ← 004 ucProducto y
-- 031 ucArmaKits, que recargan con ellas la lista de familias, DescripcionFamilia y Familia, y FAM.xml con
-- las columnas de sp_FamiliasPorNombre).
DROP PROCEDURE IF EXISTS sp_FamiliasPorDepartamentoA;
DELIMITER //
CREATE PROCEDURE sp_FamiliasPorDepartamentoA(IN pDepartamento INT)
BEGIN
    SELECT Departamento, Familia, Descripcion, Descripcion AS DescripcionFamilia, Observaciones, Usuario,
           `Fecha de actualizacion` AS FechaDeActualizacion
      FROM AVI008FAM
     WHERE Departamento = pDepartamento
     ORDER BY Descripcion;
END //
DELIMITER ;
