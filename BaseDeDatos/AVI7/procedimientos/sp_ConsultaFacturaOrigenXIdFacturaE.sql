-- Una factura por su número y el de la parcialidad (042 clsFacturacion.DSDatosParaCancelar, tabla Factura).
DROP PROCEDURE IF EXISTS sp_ConsultaFacturaOrigenXIdFacturaE;
DELIMITER //
CREATE PROCEDURE sp_ConsultaFacturaOrigenXIdFacturaE(IN pIdFacturaE INT, IN pIdAbonoE INT)
BEGIN
    SELECT * FROM Comprobante40 WHERE IdFacturaE = pIdFacturaE AND IdAbonoE = pIdAbonoE;
END //
DELIMITER ;
