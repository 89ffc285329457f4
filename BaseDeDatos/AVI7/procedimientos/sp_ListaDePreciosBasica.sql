-- Listas de precios, número y descripción (042 clsMantListasDePrecios.ConsultaListasDePreciosBasica).
DROP PROCEDURE IF EXISTS sp_ListaDePreciosBasica;
DELIMITER //
CREATE PROCEDURE sp_ListaDePreciosBasica()
BEGIN
    SELECT Lista, Descripcion FROM AVI014PLP ORDER BY Lista;
END //
DELIMITER ;
