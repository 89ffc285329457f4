-- Monedas del SAT (042 clsMantTpoDeMoneda.ConsultaTiposDeMonedaSAT).
DROP PROCEDURE IF EXISTS sp_TiposDeMonedaSAT;
DELIMITER //
CREATE PROCEDURE sp_TiposDeMonedaSAT()
BEGIN
    SELECT Moneda, Descripcion, Decimales FROM SAT.SATMoneda ORDER BY Descripcion;
END //
DELIMITER ;
