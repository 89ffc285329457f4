-- Los tipos de merma para escoger (042 clsMantMermas.ConsultaTiposDeMerma; 058 ucMerma, ucMermaMBC).
DROP PROCEDURE IF EXISTS sp_MermasPorTDM;
DELIMITER //
CREATE PROCEDURE sp_MermasPorTDM()
BEGIN
    SELECT TipoDeMerma, Descripcion FROM AVI018TDM ORDER BY Descripcion;
END //
DELIMITER ;
