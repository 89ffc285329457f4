-- Un horario con sus días, un renglón por día (042 clsMantHorarios.DatosHorario).
DROP PROCEDURE IF EXISTS sp_DatosHorario;
DELIMITER //
CREATE PROCEDURE sp_DatosHorario(IN pIdHorarioE INT)
BEGIN
    SELECT e.IdHorarioE, e.Descripcion, d.Dia, d.HHIngreso1, d.MMIngreso1, d.HHSalida1, d.MMSalida1, d.HHAlimentosI1, d.MMAlimentosI1, d.HHAlimentosF1, d.MMAlimentosF1, d.HHDescansoI1, d.MMDescansoI1, d.HHDescansoF1, d.MMDescansoF1, d.HHIngreso2, d.MMIngreso2, d.HHSalida2, d.MMSalida2, d.HHAlimentosI2, d.MMAlimentosI2, d.HHAlimentosF2, d.MMAlimentosF2, d.HHDescansoI2, d.MMDescansoI2, d.HHDescansoF2, d.MMDescansoF2, d.HHIngresoE, d.MMIngresoE, d.HHSalidaE, d.MMSalidaE, d.HHAlimentosEI, d.MMAlimentosEI, d.HHAlimentosEF, d.MMAlimentosEF, d.HHDescansoEI, d.MMDescansoEI, d.HHDescansoEF, d.MMDescansoEF
      FROM AVI082HOR e JOIN AVI082HORD d ON d.IdHorarioE = e.IdHorarioE
     WHERE e.IdHorarioE = pIdHorarioE ORDER BY d.Dia;
END //
DELIMITER ;
