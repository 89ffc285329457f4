-- Departamentos por descripción (042 clsMantDepartamentos.ConsultaDepartamentosPorNombre y
-- ConsultaDepartamentosPorNombreDS; 046 frmCatalogoGenerico1 llena con ellos su primer nivel; DEP.xml, por
-- 042 clsMantGenerales.DSDatosGeneralesYCombosDeProductos).
DROP PROCEDURE IF EXISTS sp_DepartamentosPorNombre;
DELIMITER //
CREATE PROCEDURE sp_DepartamentosPorNombre()
BEGIN
    SELECT Departamento, Descripcion, Observaciones, Usuario, `Fecha de actualizacion` AS FechaDeActualizacion
      FROM AVI007DEP
     ORDER BY Descripcion;
END //
DELIMITER ;
