-- Una página de las claves de producto o servicio del SAT cuya descripción o clave lleva el texto buscado
-- (los espacios llegan como %), y en pPageCount el número de páginas (042 clsGARLERA7N.clsConsCatSAT.
-- DSConsultaSubClasesPorTexto, tabla SubClasesXTexto ← 021 ucBuscarCodProdSAT BuscarPorTexto).
DROP PROCEDURE IF EXISTS sp_ConsultaSubClasesPorTexto;
DELIMITER //
CREATE PROCEDURE sp_ConsultaSubClasesPorTexto(IN pPageSize INT, IN pPageNumber INT, OUT pPageCount INT,
                                              IN pTexto VARCHAR(300))
BEGIN
    DECLARE vDesde INT DEFAULT (GREATEST(pPageNumber, 1) - 1) * pPageSize;
    SELECT CEILING(COUNT(*) / pPageSize) INTO pPageCount
      FROM SATClaveProdServ
     WHERE Descripcion LIKE CONCAT('%', pTexto, '%') OR ClaveProdServ LIKE CONCAT(pTexto, '%');
    SELECT ClaveProdServ, SUBSTRING(ClaveProdServ, 1, 2) AS `Div`, SUBSTRING(ClaveProdServ, 3, 2) AS Gpo,
           SUBSTRING(ClaveProdServ, 5, 2) AS Cla, SUBSTRING(ClaveProdServ, 7, 2) AS SbC, Descripcion
      FROM SATClaveProdServ
     WHERE Descripcion LIKE CONCAT('%', pTexto, '%') OR ClaveProdServ LIKE CONCAT(pTexto, '%')
     ORDER BY ClaveProdServ
     LIMIT vDesde, pPageSize;
END //
DELIMITER ;
