-- Agrega un cotizador al almacén con la descripción que el control arma ("COTIZADOR aaa-ccc");
-- responde Resultado = 'OK' y la Llave (el número de cotizador), o 'NOK' y MSGError
-- (042 clsCotizadores.GrabarDatosCotizador).
DROP PROCEDURE IF EXISTS sp_GrabarCotizador;
DELIMITER //
CREATE PROCEDURE sp_GrabarCotizador(IN pAlmacen INT, IN pCotizador INT, IN pMostrarCodigoDeProducto BOOLEAN,
                                    IN pUsarConsecutivoGeneral BOOLEAN, IN pImprimirEtiquetas BOOLEAN,
                                    IN pMembreteT INT, IN pLeyendaT INT, IN pMembreteM INT, IN pLeyendaM INT,
                                    IN pUsuario VARCHAR(30), IN pFechaDeActualizacion DATETIME)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado, 0 AS Llave, 'No se pudo grabar el cotizador' AS MSGError;
    IF EXISTS (SELECT 1 FROM AVI024COT WHERE Almacen = pAlmacen AND Cotizador = pCotizador) THEN
        SELECT 'NOK' AS Resultado, pCotizador AS Llave, 'El cotizador ya existe en el almacen' AS MSGError;
    ELSE
        INSERT INTO AVI024COT (Almacen, Cotizador, Descripcion, MostrarCodigoDeProducto, UsarConsecutivoGeneral,
                               ImprimirEtiquetasIMT, MembreteTT, LeyendaTT, MembreteMT, LeyendaMT, Usuario, FechaDeActualizacion)
        VALUES (pAlmacen, pCotizador, CONCAT('COTIZADOR ', LPAD(pAlmacen, 3, '0'), '-', LPAD(pCotizador, 3, '0')),
                pMostrarCodigoDeProducto, pUsarConsecutivoGeneral, pImprimirEtiquetas,
                pMembreteT, pLeyendaT, pMembreteM, pLeyendaM, pUsuario, pFechaDeActualizacion);
        SELECT 'OK' AS Resultado, pCotizador AS Llave, '' AS MSGError;
    END IF;
END //
DELIMITER ;
