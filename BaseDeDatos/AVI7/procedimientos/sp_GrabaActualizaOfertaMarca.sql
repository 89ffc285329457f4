-- Agrega (pIdOferta = 0) o modifica una oferta; responde Resultado = 'OK' con su IdOferta, o 'NOK'
-- (042 clsALVIVIO.clsMantOfertas.ActualizarRegistroDeArticulo; 053 ucOfertaPorcentual).
DROP PROCEDURE IF EXISTS sp_GrabaActualizaOfertaMarca;
DELIMITER //
CREATE PROCEDURE sp_GrabaActualizaOfertaMarca(IN pIdOferta INT, IN pDescripcion VARCHAR(250), IN pAlmacen INT,
    IN pDepartamento INT, IN pFamilia INT, IN pMarca INT, IN pTipoDeOferta INT, IN pPorcentaje DECIMAL(18,6),
    IN pCantidadMaximaDePiezas DECIMAL(18,3), IN pPiezasBase1 DECIMAL(18,3), IN pPiezasPromocion1 DECIMAL(18,3),
    IN pCantidadMaximaDeJuegos1 DECIMAL(18,3), IN pAplicaAlDeMenorPrecio1 BIT, IN pPiezasBase2 DECIMAL(18,3),
    IN pPiezasPromocion2 DECIMAL(18,3), IN pCantidadMaximaDeJuegos2 DECIMAL(18,3), IN pAplicaAlDeMenorPrecio2 BIT,
    IN pFechaDeInicio DATETIME, IN pFechaDeFin DATETIME, IN pSoloEfectivo BIT, IN pUsuario VARCHAR(30))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado, 0 AS IdOferta;
    IF IFNULL(pIdOferta, 0) = 0 THEN
        INSERT INTO OfertasE (Descripcion, Almacen, Departamento, Familia, Marca, TipoDeOferta, Porcentaje,
                              CantidadMaximaDePiezas, PiezasBase1, PiezasPromocion1, CantidadMaximaDeJuegos1,
                              AplicaAlDeMenorPrecio1, PiezasBase2, PiezasPromocion2, CantidadMaximaDeJuegos2,
                              AplicaAlDeMenorPrecio2, FechaIniciar, FechaTerminar, SoloEfectivo, Usuario,
                              `Fecha de actualizacion`)
        VALUES (pDescripcion, pAlmacen, pDepartamento, pFamilia, pMarca, pTipoDeOferta, pPorcentaje,
                pCantidadMaximaDePiezas, pPiezasBase1, pPiezasPromocion1, pCantidadMaximaDeJuegos1,
                pAplicaAlDeMenorPrecio1, pPiezasBase2, pPiezasPromocion2, pCantidadMaximaDeJuegos2,
                pAplicaAlDeMenorPrecio2, pFechaDeInicio, pFechaDeFin, pSoloEfectivo, pUsuario, NOW());
        SELECT 'OK' AS Resultado, LAST_INSERT_ID() AS IdOferta;
    ELSE
        UPDATE OfertasE SET Descripcion = pDescripcion, TipoDeOferta = pTipoDeOferta, Porcentaje = pPorcentaje,
               CantidadMaximaDePiezas = pCantidadMaximaDePiezas, PiezasBase1 = pPiezasBase1,
               PiezasPromocion1 = pPiezasPromocion1, CantidadMaximaDeJuegos1 = pCantidadMaximaDeJuegos1,
               AplicaAlDeMenorPrecio1 = pAplicaAlDeMenorPrecio1, PiezasBase2 = pPiezasBase2,
               PiezasPromocion2 = pPiezasPromocion2, CantidadMaximaDeJuegos2 = pCantidadMaximaDeJuegos2,
               AplicaAlDeMenorPrecio2 = pAplicaAlDeMenorPrecio2, FechaIniciar = pFechaDeInicio,
               FechaTerminar = pFechaDeFin, SoloEfectivo = pSoloEfectivo, Usuario = pUsuario,
               `Fecha de actualizacion` = NOW()
         WHERE IdOfertaE = pIdOferta;
        SELECT IF(ROW_COUNT() > 0, 'OK', 'NOK') AS Resultado, pIdOferta AS IdOferta;
    END IF;
END //
DELIMITER ;
