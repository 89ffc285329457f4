-- Guarda un día de un horario; Resultado = 'OK' o 'NOK' (042 clsMantHorarios.GrabarHorarioD).
DROP PROCEDURE IF EXISTS sp_GrabarHorarioD;
DELIMITER //
CREATE PROCEDURE sp_GrabarHorarioD(IN pIdHorarioE INT, IN pDia INT,
    IN pHHIngreso1 INT, IN pMMIngreso1 INT, IN pHHSalida1 INT, IN pMMSalida1 INT,
    IN pHHAlimentosI1 INT, IN pMMAlimentosI1 INT, IN pHHAlimentosF1 INT, IN pMMAlimentosF1 INT,
    IN pHHDescansoI1 INT, IN pMMDescansoI1 INT, IN pHHDescansoF1 INT, IN pMMDescansoF1 INT,
    IN pHHIngreso2 INT, IN pMMIngreso2 INT, IN pHHSalida2 INT, IN pMMSalida2 INT,
    IN pHHAlimentosI2 INT, IN pMMAlimentosI2 INT, IN pHHAlimentosF2 INT, IN pMMAlimentosF2 INT,
    IN pHHDescansoI2 INT, IN pMMDescansoI2 INT, IN pHHDescansoF2 INT, IN pMMDescansoF2 INT,
    IN pHHIngresoE INT, IN pMMIngresoE INT, IN pHHSalidaE INT, IN pMMSalidaE INT,
    IN pHHAlimentosEI INT, IN pMMAlimentosEI INT, IN pHHAlimentosEF INT, IN pMMAlimentosEF INT,
    IN pHHDescansoEI INT, IN pMMDescansoEI INT, IN pHHDescansoEF INT, IN pMMDescansoEF INT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    REPLACE INTO AVI082HORD (IdHorarioE, Dia, HHIngreso1, MMIngreso1, HHSalida1, MMSalida1, HHAlimentosI1, MMAlimentosI1, HHAlimentosF1, MMAlimentosF1, HHDescansoI1, MMDescansoI1, HHDescansoF1, MMDescansoF1, HHIngreso2, MMIngreso2, HHSalida2, MMSalida2, HHAlimentosI2, MMAlimentosI2, HHAlimentosF2, MMAlimentosF2, HHDescansoI2, MMDescansoI2, HHDescansoF2, MMDescansoF2, HHIngresoE, MMIngresoE, HHSalidaE, MMSalidaE, HHAlimentosEI, MMAlimentosEI, HHAlimentosEF, MMAlimentosEF, HHDescansoEI, MMDescansoEI, HHDescansoEF, MMDescansoEF)
    VALUES (pIdHorarioE, pDia, pHHIngreso1, pMMIngreso1, pHHSalida1, pMMSalida1, pHHAlimentosI1, pMMAlimentosI1, pHHAlimentosF1, pMMAlimentosF1, pHHDescansoI1, pMMDescansoI1, pHHDescansoF1, pMMDescansoF1, pHHIngreso2, pMMIngreso2, pHHSalida2, pMMSalida2, pHHAlimentosI2, pMMAlimentosI2, pHHAlimentosF2, pMMAlimentosF2, pHHDescansoI2, pMMDescansoI2, pHHDescansoF2, pMMDescansoF2, pHHIngresoE, pMMIngresoE, pHHSalidaE, pMMSalidaE, pHHAlimentosEI, pMMAlimentosEI, pHHAlimentosEF, pMMAlimentosEF, pHHDescansoEI, pMMDescansoEI, pHHDescansoEF, pMMDescansoEF);
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
