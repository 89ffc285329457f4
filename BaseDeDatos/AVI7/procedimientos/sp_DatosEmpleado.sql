-- Datos de un empleado por su número, con los nombres que leen sus llamadores: e-mail, FRh y
-- Motivo (042 clsMantEmpleados.DSInformacionGeneralEmpleado y ConsultaDatosEmpleado; 063
-- ucEmpleado, 089 ucPedido).
DROP PROCEDURE IF EXISTS sp_DatosEmpleado;
DELIMITER //
CREATE PROCEDURE sp_DatosEmpleado(IN pEmpleado INT)
BEGIN
    SELECT e.*, e.email1 AS `e-mail`, e.FactorRH AS FRh, e.MotivoBaja AS Motivo FROM AVI085EMP e WHERE e.Empleado = pEmpleado;
END //
DELIMITER ;
