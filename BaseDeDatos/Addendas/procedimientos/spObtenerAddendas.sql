-- Todas las addendas (042 clsMantClientes.DSInformacionGeneralCliente, tabla "Addendas").
DROP PROCEDURE IF EXISTS spObtenerAddendas;
DELIMITER //
CREATE PROCEDURE spObtenerAddendas()
BEGIN
    SELECT Addenda, Descripcion FROM Addendas ORDER BY Descripcion;
END //
DELIMITER ;
