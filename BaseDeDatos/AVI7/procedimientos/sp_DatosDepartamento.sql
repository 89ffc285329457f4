-- Datos de un departamento por su número (042 clsMantDepartamentos).
DROP PROCEDURE IF EXISTS sp_DatosDepartamento;
DELIMITER //
CREATE PROCEDURE sp_DatosDepartamento(IN pDepartamento INT)
BEGIN
    SELECT Departamento, Descripcion, Observaciones, Usuario, `Fecha de actualizacion`
      FROM AVI007DEP
     WHERE Departamento = pDepartamento;
END //
DELIMITER ;
