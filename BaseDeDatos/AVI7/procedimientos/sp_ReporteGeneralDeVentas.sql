-- General de ventas (042 clsRptsVentas.ReporteGeneralDeVentas; 030 lo pasa al reporte como tabla Ventas):
-- cantidad e importe vendidos por producto en el almacén y el periodo, con los productos del
-- departamento, familia, marca, talla, color y modelo elegidos (0 o vacío: todos), en el orden y la
-- dirección elegidos (Producto, Descripcion, Cantidad o Importe; Ascendente o Descendente), solo los
-- primeros Primeros cuando SoloLosPrimeros es 1. La comparación con otro periodo no se ofrece (030 la
-- deshabilita).
DROP PROCEDURE IF EXISTS sp_ReporteGeneralDeVentas;
DELIMITER //
CREATE PROCEDURE sp_ReporteGeneralDeVentas(IN pAlmacen INT, IN pDepartamento INT, IN pFamilia INT, IN pMarca INT,
    IN pTalla INT, IN pColor INT, IN pModelo VARCHAR(50), IN pTipoDeSeleccion INT, IN pTipoDePeriodo INT,
    IN pPeriodo INT, IN pAnio INT, IN pFechaInicio DATE, IN pFechaTermino DATE, IN pCompararPeriodo VARCHAR(50),
    IN pPeriodoAComparar VARCHAR(50), IN pAnioAComparar VARCHAR(50), IN pSoloLosPrimeros INT, IN pPrimeros INT,
    IN pOrden VARCHAR(50), IN pDireccion VARCHAR(50))
BEGIN
    DECLARE vLimite INT DEFAULT IF(pSoloLosPrimeros = 1, pPrimeros, 2147483647);
    DECLARE vSigno INT DEFAULT IF(pDireccion = 'Descendente', -1, 1);
    SELECT d.Producto, MAX(d.Descripcion) AS Descripcion, SUM(d.Cantidad) AS Cantidad, SUM(d.Importe) AS Importe
      FROM VentasE e
      JOIN VentasD d ON d.IdVentaE = e.IdVentaE
      LEFT JOIN AVI015PRO p ON p.Producto = d.Producto
     WHERE e.Almacen = pAlmacen
       AND fn_EnPeriodo(e.FechaDeVenta, pTipoDeSeleccion, pTipoDePeriodo, pPeriodo, pAnio, pFechaInicio, pFechaTermino)
       AND (COALESCE(pDepartamento, 0) = 0 OR p.Departamento = pDepartamento)
       AND (COALESCE(pFamilia, 0) = 0 OR p.Familia = pFamilia)
       AND (COALESCE(pMarca, 0) = 0 OR p.Marca = pMarca)
       AND (COALESCE(pTalla, 0) = 0 OR p.Talla = pTalla)
       AND (COALESCE(pColor, 0) = 0 OR p.Color = pColor)
       AND (COALESCE(pModelo, '') = '' OR p.Modelo = pModelo)
     GROUP BY d.Producto
     ORDER BY CASE pOrden WHEN 'Cantidad' THEN vSigno * SUM(d.Cantidad) WHEN 'Importe' THEN vSigno * SUM(d.Importe) END,
              CASE WHEN pOrden = 'Descripcion' AND vSigno = 1 THEN MAX(d.Descripcion) END,
              CASE WHEN pOrden = 'Descripcion' AND vSigno = -1 THEN MAX(d.Descripcion) END DESC,
              CASE WHEN vSigno = 1 THEN d.Producto END,
              CASE WHEN vSigno = -1 THEN d.Producto END DESC
     LIMIT vLimite;
END //
DELIMITER ;
