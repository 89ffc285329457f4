-- Los productos contados de un inventario físico (042 teldeLin.clsMantInventarios.ConsultaDatosInventarioDetalle;
-- 085 ucCapturarInventario).
DROP PROCEDURE IF EXISTS sp_DatosInventarioDetalle;
DELIMITER //
CREATE PROCEDURE sp_DatosInventarioDetalle(IN pIdInventarioE INT)
BEGIN
    SELECT d.IdInventarioD, d.Producto, IFNULL(p.Descripcion, '') AS Descripcion, d.ExistenciaCaptura,
           d.FechaDeCaptura, d.UsuarioDeCaptura, d.ExistenciaVerificacion, d.FechaDeVerificacion, d.UsuarioDeVerificacion
      FROM AVI016INVD d LEFT JOIN AVI015PRO p ON p.Producto = d.Producto
     WHERE d.IdInventarioE = pIdInventarioE
     ORDER BY d.IdInventarioD;
END //
DELIMITER ;
