-- Las ofertas de la sucursal vigentes desde la fecha en adelante (pDireccion 'F') o hasta ella ('B')
-- (042 clsALVIVIO.clsMantOfertas.ConsultaOfertasPorFecha; 018 ucCalendarioDeOfertas).
DROP PROCEDURE IF EXISTS sp_ConsultaOfertasPorFecha;
DELIMITER //
CREATE PROCEDURE sp_ConsultaOfertasPorFecha(IN pAlmacen INT, IN pFecha DATETIME, IN pDireccion CHAR(1))
BEGIN
    SELECT IdOfertaE, IFNULL(AlmacenNombre, '') AS AlmacenNombre, DescripcionOferta AS Descripcion, Departamento,
           DepartamentoDescripcion, Familia, FamiliaDescripcion, Marca, MarcaDescripcion,
           DATE(FechaIniciar) AS FechaIniciar, DATE(FechaTerminar) AS FechaTerminar
      FROM vwOfertas
     WHERE Almacen = pAlmacen
       AND IF(pDireccion = 'F', DATE(FechaTerminar) >= DATE(pFecha), DATE(FechaIniciar) <= DATE(pFecha))
     ORDER BY FechaIniciar, IdOfertaE;
END //
DELIMITER ;
