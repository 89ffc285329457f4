-- Almacenes por número (042 clsMantGenerales.DSConsultaDatosGenerales y
-- DSDatosGeneralesYCombosDeProductos): los que elige 046 frmLogin, con los datos que 046 Main2 toma
-- del almacén elegido.
DROP PROCEDURE IF EXISTS sp_AlmacenesPorNumero;
DELIMITER //
CREATE PROCEDURE sp_AlmacenesPorNumero()
BEGIN
    SELECT Almacen, Nombre, ClaveRegimenFiscal, Prefijo, ManejarSistemaDePuntos, VigenciaDeCotizacionesEnDias, RFC,
           noCertificado, ClienteGenerico, VersionFactura
      FROM AVI002ALM ORDER BY Almacen;
END //
DELIMITER ;
