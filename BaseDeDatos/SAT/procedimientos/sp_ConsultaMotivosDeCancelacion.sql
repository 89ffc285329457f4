-- Los motivos de cancelación con su clave (042 clsConsCatSAT.DSConsultaMotivosDeCancelacion, 044 frmMotivo).
DROP PROCEDURE IF EXISTS sp_ConsultaMotivosDeCancelacion;
DELIMITER //
CREATE PROCEDURE sp_ConsultaMotivosDeCancelacion()
BEGIN
    SELECT Clave, CONCAT(Clave, ' - ', Descripcion) AS Descripcion FROM MotivoCancelaciones ORDER BY Clave;
END //
DELIMITER ;
