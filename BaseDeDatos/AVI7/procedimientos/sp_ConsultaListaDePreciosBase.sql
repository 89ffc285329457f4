-- Datos de una lista de precios (042 clsMantPorcentajesBase.ConsultaListaDePreciosBase).
DROP PROCEDURE IF EXISTS sp_ConsultaListaDePreciosBase;
DELIMITER //
CREATE PROCEDURE sp_ConsultaListaDePreciosBase(IN pLista INT)
BEGIN
    SELECT Lista, Porcentaje, `Mostrar como opcion de precio`, `Cantidad de producto`, Descripcion,
           `Requiere autorizacion`, Usuario, `Fecha de actualizacion`
      FROM AVI014PLP
     WHERE Lista = pLista;
END //
DELIMITER ;
