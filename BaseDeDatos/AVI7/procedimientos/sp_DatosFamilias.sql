-- Datos de una familia de un departamento (042 clsMantFamilias.ConsultaDatosFamilia; 098 ucFamilias
-- lee Familia, FamiliaDescripcion, FamiliaObservaciones, Usuario y Fecha de actualizacion).
DROP PROCEDURE IF EXISTS sp_DatosFamilias;
DELIMITER //
CREATE PROCEDURE sp_DatosFamilias(IN pDepartamento INT, IN pFamilia INT)
BEGIN
    SELECT Familia, Departamento, Descripcion AS FamiliaDescripcion, Observaciones AS FamiliaObservaciones,
           Usuario, `Fecha de actualizacion`
      FROM AVI008FAM
     WHERE Departamento = pDepartamento AND Familia = pFamilia;
END //
DELIMITER ;
